' A form that lets the user pick a date range from the dates returned by spAforo_Fecha, preview
' the matching Aforo rows, and change their send status through ConexionDatos. On load,
' Inicializar creates _datos and fills both combo boxes through ObtenerFecha, so every later
' handler depends on that order. Index 0 of each combo is a placeholder, and both handlers stop
' until both combos hold real dates with the start not after the end.
Imports System.Data.SqlClient
Imports Negocio

Namespace Administracion
Public Class frmReenvioTransacciones

    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty
    Private _edicion As Boolean

    ' Variables de datos
    Private _datos As ConexionDatos
    Private _fuenteDatos As New DataSet
    Private _dataAdapter As New SqlDataAdapter
    Private _consulta As String = String.Empty
    Private _seleccion As String = String.Empty
    Private _seleccionVista As String = String.Empty
    Public _esSoloNumeros As Boolean
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    Private Shared _instancia As frmReenvioTransacciones
    Private _operacionID As Short
    Private _consecutivo As Integer = 0

    ''' <summary>
    ''' Returns the same shared object on every call, creating it only when the field is Nothing.
    ''' </summary>
    Public Shared Function Instancia() As frmReenvioTransacciones
        If _instancia Is Nothing Then
            _instancia = New frmReenvioTransacciones
        End If

        Return _instancia
    End Function

    Private Sub Inicializar()

        ' Instanciar la conexion de datos
        _datos = New ConexionDatos(True, 0)

        ' Detriminar los valores predeterminados
        Me.Cursor = Cursors.WaitCursor

        ' Must run after _datos is assigned, because ObtenerFecha queries through it.
        ObtenerFecha()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Returns True only when there is at least one table and its first table has at least one row;
    ''' any exception also yields False.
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


    Private Sub ObtenerFecha()


        Dim dsDatos As New DataSet
        Try
            ' Obtener fuente de datos
            dsDatos = _datos.ObtenerFuenteDeDatosStore("spAforo_Fecha")

            ' Validar la fuente de datos
            If Not _datos.EsFuenteDatosValido(dsDatos) Then
                ' When the procedure returns no rows, both combos stay empty, with no placeholder
                ' and no selected index.
                Exit Sub
            End If

            ' The placeholder takes index 0, so each date row lands at the same index, offset by
            ' one, in both combos.
            cboFechaInicio.Items.Add("--Ninguna--")
            cboFechaFin.Items.Add("--Ninguna--")
            For Each Reg As DataRow In dsDatos.Tables(0).Rows
                cboFechaInicio.Items.Add(Reg("Fecha").ToString.Trim())
                cboFechaFin.Items.Add(Reg("Fecha").ToString.Trim())
            Next


            ' Setting cboFechaFin raises its SelectedValueChanged handler, which exits at once
            ' because the index is 0.
            cboFechaFin.SelectedIndex = 0

            cboFechaInicio.SelectedIndex = 0


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmReenvioTransacciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    Private Sub btnReenviar_Click(sender As Object, e As EventArgs) Handles btnReenviar.Click

        If (cboFechaInicio.SelectedIndex = 0 Or cboFechaFin.SelectedIndex = 0) Then
            MessageBox.Show("Las fecha seleccionados no son válidos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            ' Filtrar por fechas
            Dim fechaDesde As DateTime = cboFechaInicio.Text
            Dim fechaHasta As DateTime = cboFechaFin.Text


            If (fechaDesde > fechaHasta) Then

                MessageBox.Show("La fecha inicio es mayor a la fecha fin", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim result As Exception
            ' Failure comes back as a returned Exception rather than a thrown one, and Nothing
            ' means success.
            result = _datos.CambiarEstatusEnvioAforo(fechaDesde, fechaHasta)

            If (result IsNot Nothing) Then

                MessageBox.Show("Falla al actualizar estatus aforo. Causa:" + result.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Proceso con Exito", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only a change to the end date refreshes the grid, so a new start date shows after the end
    ''' date is selected again.
    ''' </summary>
    Private Sub cboFechaFin_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFechaFin.SelectedValueChanged
        If (cboFechaInicio.SelectedIndex = 0 Or cboFechaFin.SelectedIndex = 0) Then
            Exit Sub
        Else
            ' Filtrar por fechas
            Dim fechaDesde As DateTime = cboFechaInicio.Text
            Dim fechaHasta As DateTime = cboFechaFin.Text


            If (fechaDesde > fechaHasta) Then

                Exit Sub
            End If

            ' The count is reset first so it reads 0 when the query returns no rows.
            lblFilasEncontradas.Text = "Filas encontradas:0"

            Dim sentencia As String

            ' BETWEEN includes both ends, so picking the same date in both combos selects rows
            ' whose Fecha equals that exact value.
            sentencia = "select * from Aforo where Fecha between '" + fechaDesde.ToString("yyyy-MM-dd HH:mm:ss") + "' AND '" + fechaHasta.ToString("yyyy-MM-dd HH:mm:ss") + "'"


            Dim tmpSet As New DataSet

            tmpSet = _datos.ObtenerFuenteDeDatos(sentencia)

            ' Validar la fuente de datos
            If Not _datos.EsFuenteDatosValido(tmpSet) Then
                ' Clearing the grid keeps rows from an earlier range from showing under the new
                ' one.
                dgvAforo.DataSource = Nothing
                Exit Sub
            End If

            ' Asignar la fuente de datos resultante
            dgvAforo.DataSource = tmpSet.Tables(0)

            lblFilasEncontradas.Text = "Filas encontradas:" & tmpSet.Tables(0).Rows.Count


        End If

    End Sub


End Class
End Namespace
