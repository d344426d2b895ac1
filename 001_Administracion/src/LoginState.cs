/*
 * Keeps the signed-in user's session and raises OnChange after login, logout or an explicit
 * refresh so subscribers can update.
 */
using Modelos;

public class LoginState
{
    public LoginResponse? CurrentUser { get; private set; }
    /// <summary>
    /// A user flagged to change password counts as not logged in, even with CurrentUser set.
    /// </summary>
    public bool IsLoggedIn => CurrentUser != null && CurrentUser.DebeCambiarPass == false;
    public bool LicenciaActiva => CurrentUser?.Licencia?.Activa ?? false;
    public event Action? OnChange;

    public void Login(LoginResponse usuario)
    {
        CurrentUser = usuario;
        // UserAcc is filled by decrypting UserAccSt and parsing the result as a Guid.
        CurrentUser.UserAcc = Guid.Parse(PELDARA.Seguridad.Encriptacion.Decrypt(CurrentUser.UserAccSt));
        NotifyStateChanged();
    }

    public void Logout()
    {
        CurrentUser = null;
        NotifyStateChanged();
    }

    public void Actualizar()
    {
        NotifyStateChanged();
    }

    private void NotifyStateChanged() => OnChange?.Invoke();
}
