/*
 * Carries an update's completion percent and a label for its current step.
 */
namespace Administracion.Updater;

internal class UpdateProgress
{
    public int Percent { get; set; }
    public string Step { get; set; } = "";
}
