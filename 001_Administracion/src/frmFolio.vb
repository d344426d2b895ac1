' Shows the Folio catalog, joined with ModoOperacion, in a grid; lets the user pick a row, edit
' its Folio and Secuencial, and save it through _datos.InicializarFolio. On load, Inicializar
' clears the boxes, fills the grid and locks the editable boxes. A grid click runs
' LlenarDesdeGrid, which copies the row into the text boxes and into _consecutivo and
' _operacionID, then unlocks the boxes. Saving checks the boxes, sends those fields to the data
' layer, shows the result in txtEstatus and reloads the grid. Instancia hands out one shared form
' object.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Namespace Administracion
Public Class frmFolio

    Private _excepcion As Exception = Nothing       ' Manejador de Errores.
    Private _mensaje As String = String.Empty
    Private _edicion As Boolean
    Private _datos As New Negocio.ConexionDatos(True, 0)
    Private _fuenteDatos As New DataSet()
    Private _dataAdapter As New SqlDataAdapter()
    Private _consulta As String = String.Empty
    Private _seleccion As String = String.Empty
    Private _seleccionVista As String = String.Empty
    Public _esSoloNumeros As Boolean
    ''' <summary>
    ''' Set by ObtenerFoco to the last text box that got focus; PerderFoco does not clear it.
    ''' </summary>
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    Private Shared _instancia As frmFolio
    ''' <summary>
    ''' Read from the selected row's OperacionID cell and passed unchanged to InicializarFolio on
    ''' save.
    ''' </summary>
    Dim _operacionID As Short
    ''' <summary>
    ''' Stays 0 until LlenarDesdeGrid reads a row, and btnGuardar_Click sets it back to 0 after each
    ''' save.
    ''' </summary>
    Dim _consecutivo As Integer = 0

    ''' <summary>
    ''' Creates the form on the first call only; every later call returns that same object.
    ''' </summary>
    Public Shared Function Instancia() As frmFolio

        If _instancia Is Nothing Then

            ' La primera vez que se ejecuto no hay instancia
            _instancia = New frmFolio()
        End If

        ' No es la primera vez. Retornar la instancia que esta en memoria
        Return _instancia
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFolio_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Inicializar()
    End Sub
    ''' <summary>
    ''' Sets Folio, Secuencial, Estatus and Sentido to the given text; txtModoOperacion is left as
    ''' it was.
    ''' </summary>
    Private Sub LimpiarCaja(ByVal limpiar As String)

        Me.txtFolio.Text = limpiar
        Me.txtSecuencial.Text = limpiar
        Me.txtEstatus.Text = limpiar
        Me.txtFolio.Focus()
        Me.txtSentido.Text = limpiar

    End Sub
    Private Sub Inicializar()

        ' Replaces the connection object built by the field initializer each time the form loads.
        _datos = New Negocio.ConexionDatos(True, 0)
        LimpiarCaja("")

        ObtenerCatalogoFolio()

        HabilitarCajas(False)

    End Sub

    ''' <summary>
    ''' Returns True only when the first table has at least one row; a dataset with no tables gives
    ''' False, and any exception also gives False.
    ''' </summary>
    Private Function EsFuenteDatosValido(ByVal datSet As DataSet) As Boolean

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
    ''' Any error is swallowed here, so a formatting failure never stops the grid from loading.
    ''' </summary>
    Private Sub GenerarFormatoGrid(ByVal dgvLista As DataGridView)
        Try

            With (dgvLista)

                .RowsDefaultCellStyle.BackColor = Color.White
                .AlternatingRowsDefaultCellStyle.BackColor = Color.SkyBlue
                .AlternatingRowsDefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 12)

                ' Ocultando primer columna
                ' 5 is the narrowest width a column accepts; 0 throws and skips the rest of the formatting.
                .Columns(0).Width = 5

            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads each value by moving CurrentCell across the named columns of the chosen row, so the
    ''' column names must match the aliases in ObtenerCatalogoFolio, and the current cell ends on
    ''' Sentido.
    ''' </summary>
    Public Sub LlenarDesdeGrid()

        Try
            If dgvLista.CurrentCell Is Nothing Then

                Exit Sub
            End If

            Dim indice As Integer = dgvLista.CurrentCell.RowIndex

            If indice >= 0 Then

                ' Columna 2 Folio
                dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Consecutivo")
                _consecutivo = CInt(dgvLista.CurrentCell.Value)


                dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Folio")
                txtFolio.Text = CStr(dgvLista.CurrentCell.Value)

                ' Columna 2 Secuencial
                dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Secuencial")
                txtSecuencial.Text = CStr(dgvLista.CurrentCell.Value)

                dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("OperacionID")
                ' The value goes through text first, so a cell holding 3 becomes "3" and then the
                ' Short 3.
                _operacionID = CShort(dgvLista.CurrentCell.Value.ToString)

                dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Operacion")
                txtModoOperacion.Text = dgvLista.CurrentCell.Value.ToString

                dgvLista.CurrentCell = dgvLista.Rows(indice).Cells("Sentido")
                txtSentido.Text = dgvLista.CurrentCell.Value.ToString

            End If

            HabilitarCajas(True)

        Catch ex As Exception

            ' Boxes filled before the failing column keep their new values.
            MessageBox.Show(ex.Message, "Ateción", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try


    End Sub
    Private Sub ObtenerCatalogoFolio()

        ' IsNull turns a null Folio or Secuencial into 0, so LlenarDesdeGrid never reads DBNull
        ' for them; ordering by Consecutivo makes row 0 the lowest Consecutivo, which is the row
        ' Cancel reloads.
        _consulta = "select Consecutivo,IsNull(FO.Folio,0) as Folio,IsNull(FO.Secuencial,0) As Secuencial,FO.OperacionID,MO.Operacion,FO.Sentido From Folio FO Inner join ModoOperacion MO ON Fo.OperacionID=MO.OperacionID order by FO.Consecutivo"

        _fuenteDatos = New DataSet()
        _fuenteDatos = _datos.ObtenerFuenteDeDatos(_consulta)
        ' On an empty result the grid keeps its previous data, and the exit also skips selecting
        ' row 0, which has no row to select.
        If Not EsFuenteDatosValido(_fuenteDatos) Then

            Exit Sub
        End If

        dgvLista.DataSource = _fuenteDatos.Tables(0)

        GenerarFormatoGrid(dgvLista)

        ' Sea la primer fila.
        dgvLista.Rows(0).Selected = True
    End Sub
    ''' <summary>
    ''' Only Folio and Secuencial are toggled; Sentido and Estatus keep their current enabled state.
    ''' </summary>
    Private Sub HabilitarCajas(ByVal habilitar As Boolean)

        Me.txtFolio.Enabled = habilitar
        Me.txtSecuencial.Enabled = habilitar

    End Sub
    ''' <summary>
    ''' Shared GotFocus handler: the focused box turns yellow until PerderFoco sets it back to
    ''' white.
    ''' </summary>
    Private Sub ObtenerFoco(ByVal sender As [Object], ByVal e As System.EventArgs)

        Dim _txtBox As TextBox = CType(sender, TextBox)
        _txtBox.BackColor = Color.LightGoldenrodYellow

        _objetoTextBox = _txtBox
    End Sub

    Private Sub PerderFoco(ByVal sender As [Object], ByVal e As System.EventArgs)

        Dim _txtBox As TextBox = CType(sender, TextBox)
        _txtBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Discards edits by reloading row 0 into the boxes and locking them; _consecutivo and
    ''' _operacionID also take row 0's values.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        If dgvLista.Rows.Count > 0 Then

            dgvLista.Rows(0).Selected = True
            dgvLista.CurrentCell = dgvLista.Rows(0).Cells("Consecutivo")
            LlenarDesdeGrid()
            HabilitarCajas(False)
        End If
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Dim folio As String = Me.txtFolio.Text
        Dim secuencial As String = Me.txtSecuencial.Text
        Dim sentido As String = Me.txtSentido.Text
        _mensaje = ""
        ' Checks run in order, so only the first empty field is reported and focused.
        If String.IsNullOrEmpty(folio) Then

            _mensaje = "Campo Folio está vacío."
            Me.txtFolio.Focus()
        ElseIf String.IsNullOrEmpty(secuencial) Then

            _mensaje = "Campo Secuencial está vacío."
            Me.txtSecuencial.Focus()
        ElseIf String.IsNullOrEmpty(sentido) Then

            _mensaje = "Campo sentido está vacío."
            Me.txtSentido.Focus()
        End If

        ' Validar el Mensaje
        If Not String.IsNullOrEmpty(_mensaje) Then

            MessageBox.Show(_mensaje, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim folioNumero As Integer
        Dim secuencialNumero As Integer
        Try
            ' Text such as "12" becomes 12; text such as "abc" raises InvalidCastException and the
            ' save is cancelled.
            folioNumero = CInt(folio)
            secuencialNumero = CInt(secuencial)
        Catch ex As InvalidCastException
            MessageBox.Show("Campo Folio o Secuencial no es numérico.", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        ' A returned Nothing means the call succeeded; otherwise the exception's message is shown
        ' as the status.
        _excepcion = _datos.InicializarFolio(_consecutivo, folioNumero, secuencialNumero, _operacionID, sentido)

        _mensaje = "Alta con Éxito."
        If Not _excepcion Is Nothing Then

            _mensaje = _excepcion.Message
        End If

        ' Reset de la variable para que considere el pero entrar y motificar
        ' Por el momento hace la actualizacion
        _consecutivo = 0


        ' Mostrar y Resultado de la Operacion
        Me.txtEstatus.Text = _mensaje

        ' Reloads the grid so it shows the stored values after the save.
        ObtenerCatalogoFolio()

        HabilitarCajas(False)

    End Sub


    ''' <summary>
    ''' Turns Enter into a Tab keystroke; Handled stops the Enter from also reaching the box. Only
    ''' txtFolio uses it.
    ''' </summary>
    Private Sub SimularTab(ByVal e As KeyPressEventArgs)

        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If


    End Sub

    Private Sub PictureTecladoA_Click(sender As Object, e As EventArgs) Handles PictureTecladoA.Click

        ' The picture stays disabled while the keyboard form is open, which prevents opening a
        ' second copy.
        Me.PictureTecladoA.Enabled = False
        Dim frmTeclado As New frmTecladoFolio(Me)
        frmTeclado.Show()
        ' The position is set after Show, so the keyboard form is moved once it is already
        ' visible.
        frmTeclado.Location = New Point(550, 250)
    End Sub

    Private Sub txtFolio_GotFocus(sender As Object, e As EventArgs) Handles txtFolio.GotFocus

        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtFolio_LostFocus(sender As Object, e As EventArgs) Handles txtFolio.LostFocus

        PerderFoco(sender, e)
    End Sub

    Private Sub txtSecuencial_GotFocus(sender As Object, e As EventArgs) Handles txtSecuencial.GotFocus

        ObtenerFoco(sender, e)
    End Sub

    Private Sub txtSecuencial_LostFocus(sender As Object, e As EventArgs) Handles txtSecuencial.LostFocus

        PerderFoco(sender, e)
    End Sub
    Private Sub txtFolio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolio.KeyPress

        SimularTab(e)
    End Sub


    Private Sub dgvLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLista.CellClick

        ' Clearing first means the boxes stay empty when LlenarDesdeGrid exits because there is no
        ' current cell.
        LimpiarCaja("")
        LlenarDesdeGrid()
    End Sub

End Class
End Namespace
