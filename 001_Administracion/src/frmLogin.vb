Imports System.Data.SqlClient
Imports Negocio

Namespace Administracion
Public Class frmLogin
    Private _datos As New ConexionDatos(True, 0)

    ''' <summary>
    ''' Valida usuario y contraseña (numéricos) contra Usuario con Activo='Activo' y abre frmPrincipal
    ''' con el DataSet del renglón del usuario.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Text made only of spaces counts as empty.
        If txtUsuario.Text.Trim.Length <= 0 Or txtPassword.Text.Trim.Length <= 0 Then
            MessageBox.Show("Capture el usuario y la contraseña", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim usuario As Integer, password As Long
        Dim fuente As DataSet = Nothing
        ' And evaluates both TryParse calls. If either field is not numeric, fuente stays Nothing
        ' and the user sees the same message as for wrong credentials.
        If Integer.TryParse(txtUsuario.Text.Trim, usuario) And Long.TryParse(txtPassword.Text.Trim, password) Then
            ' Both values are sent as parameters, and only rows whose Activo text is exactly
            ' 'Activo' are accepted.
            fuente = _datos.ObtenerFuenteDeDatos("select * from Usuario where UsuarioID=@UsuarioID and Password=@Password and Activo='Activo'",
                                                 New SqlParameter("@UsuarioID", usuario), New SqlParameter("@Password", password))
        End If

        If Not _datos.EsFuenteDatosValido(fuente) Then
            MessageBox.Show("Usuario o contraseña incorrectos", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Only the password is cleared, so the user can retry without typing the user again.
            txtPassword.Text = ""
            Exit Sub
        End If

        Dim renglon As DataRow = fuente.Tables(0).Rows(0)
        ' frmPrincipal receives the whole DataSet, the user's row included.
        Dim principal As New frmPrincipal(fuente)
        principal.lblUsuario.Text = renglon("UsuarioID").ToString
        principal.lblNombre.Text = (renglon("Nombre").ToString & " " & renglon("ApellidoPaterno").ToString).Trim
        ' Al cerrar el menú termina el programa (el login es el formulario principal).
        AddHandler principal.FormClosed, Sub() Me.Close()
        ' Hiding keeps this form alive so its handler can close it when the menu closes.
        Me.Hide()
        principal.Show()
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
End Namespace
