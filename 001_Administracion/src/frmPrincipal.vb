Imports Negocio.Entidades

Namespace Administracion
Public Class frmPrincipal
    ''' <summary>
    ''' Win32 imports and constants used together by moverForm so the user can drag the window by
    ''' pressing on its own surface.
    ''' </summary>
    Private Declare Sub ReleaseCapture Lib "user32.DLL" Alias "ReleaseCapture" ()
    Private Declare Sub SendMessage Lib "user32.DLL" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Int32, ByVal wParam As Int32, ByVal lParam As Int32)
    Private Const WM_SYSCOMMAND As Int32 = &H112&
    Private Const MOUSE_MOVE As Int32 = &HF012&

    ''' <summary>
    ''' Mouse capture is released first so the window's move loop, started by sending WM_SYSCOMMAND
    ''' with the MOUSE_MOVE value as wParam, can take over the mouse until the button is released.
    ''' </summary>
    Private Sub moverForm()
        Call ReleaseCapture()
        Call SendMessage(Me.Handle, WM_SYSCOMMAND, MOUSE_MOVE, 0)
    End Sub

    ''' <summary>
    ''' The user's data, whose first row of the first table supplies UsuarioTipoID; the constructor
    ''' replaces this initial empty DataSet, and the same object is handed on to several child
    ''' forms.
    ''' </summary>
    Private _dataSetUsuario As New DataSet

    Public Sub New(dataSet As DataSet)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _dataSetUsuario = dataSet
        ' Must run after InitializeComponent, because it sets the Enabled state of buttons that
        ' only exist once the designer code has created them.
        MostrarPermisos()
    End Sub

#Region "Seguridad"

    ''' <summary>
    ''' Returns True only when the DataSet is not Nothing, has at least one table and that first
    ''' table has at least one row, so callers can read Tables(0).Rows(0) without an index error;
    ''' any exception raised during the checks also yields False.
    ''' </summary>
    Private Function EsFuenteDatosValido(datSet As DataSet) As Boolean
        Try
            If datSet Is Nothing Then
                Return False
            End If

            If datSet.Tables.Count <= 0 Then
                Return False
            End If

            If datSet.Tables(0).Rows.Count <= 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Disables twelve buttons; btnFolio and btnTXT are not in this list, so they keep their
    ''' designer state whenever MostrarPermisos exits early or meets an unlisted type.
    ''' </summary>
    Private Sub OcultarBotones()
        btnExcentos.Enabled = False
        btnDatosCarril.Enabled = False
        btnTurno.Enabled = False
        btnTurnoDetalle.Enabled = False
        btnUsuario.Enabled = False
        btnDispositivo.Enabled = False
        btnTipoPago.Enabled = False
        btnDetallePago.Enabled = False
        btnModelo.Enabled = False
        btnTarifa.Enabled = False
        btnReportes.Enabled = False
        btnInicializar.Enabled = False
    End Sub

    ''' <summary>
    ''' Starts from the OcultarBotones state and then enables buttons by UsuarioTipoID. For example,
    ''' a value of 2 enables DatosCarril, Turno, Dispositivo, Modelo, Tarifa, Reportes and Folio,
    ''' while btnInicializar stays disabled because only case 1 touches it. A value outside 1 to 5
    ''' matches no case and leaves the OcultarBotones state.
    ''' </summary>
    Private Sub MostrarPermisos()
        OcultarBotones()
        If EsFuenteDatosValido(_dataSetUsuario) = False Then
            Exit Sub
        End If
        ' The column value comes back as Object and is compared against the integer cases at run
        ' time.
        Select Case _dataSetUsuario.Tables.Item(0).Rows.Item(0).Item("UsuarioTipoID")
            Case 1 'ADMIN

                btnExcentos.Enabled = True
                btnDatosCarril.Enabled = True
                btnTurno.Enabled = True
                btnTurnoDetalle.Enabled = True
                btnUsuario.Enabled = True
                btnDispositivo.Enabled = True
                btnTipoPago.Enabled = True
                btnDetallePago.Enabled = True
                btnModelo.Enabled = True
                btnTarifa.Enabled = True
                btnReportes.Enabled = True
                btnFolio.Enabled = True
                btnTXT.Enabled = True
                btnInicializar.Enabled = True

            Case 2 'CABO

                btnExcentos.Enabled = False
                btnDatosCarril.Enabled = True
                btnTurno.Enabled = True
                btnTurnoDetalle.Enabled = False
                btnUsuario.Enabled = False
                btnDispositivo.Enabled = True
                btnTipoPago.Enabled = False
                btnDetallePago.Enabled = False
                btnModelo.Enabled = True
                btnTarifa.Enabled = True
                btnReportes.Enabled = True
                btnFolio.Enabled = True
                btnTXT.Enabled = False

            Case 3 'Transito

                btnExcentos.Enabled = False
                btnDatosCarril.Enabled = True
                btnTurno.Enabled = False
                btnTurnoDetalle.Enabled = False
                btnUsuario.Enabled = False
                btnDispositivo.Enabled = False
                btnTipoPago.Enabled = False
                btnDetallePago.Enabled = False
                btnModelo.Enabled = False
                btnTarifa.Enabled = True
                btnReportes.Enabled = True
                btnFolio.Enabled = False
                btnTXT.Enabled = True

            Case 4 'Caja

                btnExcentos.Enabled = False
                btnDatosCarril.Enabled = True
                btnTurno.Enabled = False
                btnTurnoDetalle.Enabled = False
                btnUsuario.Enabled = False
                btnDispositivo.Enabled = False
                btnTipoPago.Enabled = False
                btnDetallePago.Enabled = False
                btnModelo.Enabled = False
                btnTarifa.Enabled = True
                btnReportes.Enabled = True
                btnFolio.Enabled = False
                btnTXT.Enabled = True
            ' Disables all thirteen buttons handled here, including btnFolio and btnTXT, which
            ' OcultarBotones leaves alone.
            Case 5

                btnExcentos.Enabled = False
                btnDatosCarril.Enabled = False
                btnTurno.Enabled = False
                btnTurnoDetalle.Enabled = False
                btnUsuario.Enabled = False
                btnDispositivo.Enabled = False
                btnTipoPago.Enabled = False
                btnDetallePago.Enabled = False
                btnModelo.Enabled = False
                btnTarifa.Enabled = False
                btnReportes.Enabled = False
                btnFolio.Enabled = False
                btnTXT.Enabled = False

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Closes only this form, unlike PictureBox1_Click, which ends the whole application.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each handler below follows the same pattern: ShowDialog blocks until the child closes, and
    ''' Dispose follows because a form shown modally is not disposed when it closes.
    ''' </summary>
    Private Sub btnUsuario_Click(sender As Object, e As EventArgs) Handles btnUsuario.Click
        ' Only the user, turno, carril and excento forms receive the user's DataSet; the others
        ' are built without it.
        Dim frm As New frmUsuario(_dataSetUsuario)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnTurno_Click(sender As Object, e As EventArgs) Handles btnTurno.Click
        Dim frm As New frmTurno(_dataSetUsuario)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnModelo_Click(sender As Object, e As EventArgs) Handles btnModelo.Click
        Dim Frm As New frmModelo
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub btnDatosCarril_Click(sender As Object, e As EventArgs) Handles btnDatosCarril.Click
        Dim Frm As New frmCarril(_dataSetUsuario)
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub btnTipoPago_Click(sender As Object, e As EventArgs) Handles btnTipoPago.Click
        Dim Frm As New frmTipoPago
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub btnDetallePago_Click(sender As Object, e As EventArgs) Handles btnDetallePago.Click
        Dim frm As New frmDetalleTipoPago
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnDetalleTurno_Click(sender As Object, e As EventArgs) Handles btnTurnoDetalle.Click
        Dim frm As New frmDetalleTurno
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnTarifa_Click(sender As Object, e As EventArgs) Handles btnTarifa.Click
        Dim Frm As New frmTarifa
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub btnExcentos_Click(sender As Object, e As EventArgs) Handles btnExcentos.Click
        Dim Frm As New frmExcento(_dataSetUsuario)
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    ''' <summary>
    ''' Falls back to 0 when the user data fails EsFuenteDatosValido, so the child form always gets
    ''' a numeric string.
    ''' </summary>
    Private Sub btnDispositivo_Click(sender As Object, e As EventArgs) Handles btnDispositivo.Click
        Dim iUsuarioTipoID As Integer = 0
        If EsFuenteDatosValido(_dataSetUsuario) = True Then
            iUsuarioTipoID = CInt(_dataSetUsuario.Tables.Item(0).Rows.Item(0).Item("UsuarioTipoID"))
        End If

        Dim frm As New frmDispositivo()
        ' The child receives the UsuarioTipoID through its label's text, set before ShowDialog so
        ' it is already in place when the form loads.
        frm.lblUsuarioID.Text = CStr(iUsuarioTipoID)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        Dim frm As New frmFolio()
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' This button and btnReenvio, btnINI, btnLog, Button1 and Button2 are never touched by
    ''' MostrarPermisos, so their enabled state is whatever the designer set, for every user type.
    ''' </summary>
    Private Sub btnTiraCarril_Click(sender As Object, e As EventArgs) Handles btnTiraCarril.Click
        Dim Frm As New frmTiraCarril
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub

    Private Sub btnTXT_Click(sender As Object, e As EventArgs) Handles btnTXT.Click
        ' frmVisor is created with Nothing as its argument instead of the user's DataSet.
        Dim Frm As New frmVisor(Nothing)
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub


    Private Sub btnInicializar_Click(sender As Object, e As EventArgs) Handles btnInicializar.Click
        Dim frm As New frmReset
        frm.ShowDialog()
        frm.Dispose()
    End Sub


    ''' <summary>
    ''' Minimizes the window.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' End stops the whole process at once, without raising this form's closing events or disposing
    ''' the open forms.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        End
    End Sub

    ''' <summary>
    ''' Only left-button presses on the form's own surface reach this handler; presses on child
    ''' controls are handled by those controls and do not start a drag.
    ''' </summary>
    Private Sub frmPrincipal_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If e.Button = MouseButtons.Left Then
            Call moverForm()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New CasetaMDI
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnReenvio_Click(sender As Object, e As EventArgs) Handles btnReenvio.Click
        Dim frm As New frmReenvioTransacciones
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnINI_Click(sender As Object, e As EventArgs) Handles btnINI.Click
        Dim frm As New frmIni
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnLog_Click(sender As Object, e As EventArgs) Handles btnLog.Click
        Dim frm As New frmLogCarril
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New frmXML
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
End Namespace
