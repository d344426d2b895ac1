namespace Administracion.Services;

/// <summary>
/// A release newer than the installed build, with how urgently it should be installed.
/// </summary>
public sealed record AndroidUpdate(AndroidRelease Release, AndroidUpdatePriority Priority);
