' Shows several log and history tables in separate grids, each filled from its own query through
' the one shared ConexionDatos instance. On load, Inicializar creates that connection and then
' fills three date combo boxes (alarms, operations, TPV) with the distinct dates found in their
' tables. Choosing a date reloads that table's grid. The other five grids are loaded by a button
' and filter on a day range from two date pickers. Every query method uses _conexionDatos, so none
' of them may run before Load has called Inicializar.
Imports Negocio

Namespace Administracion
Public Class frmLogCarril

    ' Parámetros de conexión a la BD.
    Private _conexionDatos As ConexionDatos
    Private Shared _instancia As frmReenvioTransacciones


#Region "Propiedades"

#End Region

#Region "Metodos"
    ''' <summary>
    ''' Runs once, from the Load event. It must create the connection before the three date loaders
    ''' run, because each of them queries immediately.
    ''' </summary>
    Private Sub Inicializar()
        _conexionDatos = New ConexionDatos(True, 0)
        ' The three loaders query the database synchronously, so the wait cursor covers all of
        ' them. Each loader catches its own exceptions, so the line that restores the default
        ' cursor is still reached.
        Me.Cursor = Cursors.WaitCursor
        ObtenerFecha()
        ObtenerFechaOperacion()
        obtenerFechaTPV()
        Me.Cursor = Cursors.Default

        ' Only the pickers' display format is set here. The range queries read each picker's
        ' Value, not the text it shows.
        dtpFechaInicioPreclasificado.CustomFormat = "yyyy-MM-dd"
        dtpFechaFinPreclasificado.CustomFormat = "yyyy-MM-dd"

        dtpFechaFinTelepeaje.CustomFormat = "yyyy-MM-dd"
        dtpFechaInicioTelepeaje.CustomFormat = "yyyy-MM-dd"

        dtpFechaInicioTag.CustomFormat = "yyyy-MM-dd"
        dtpFechaFinTag.CustomFormat = "yyyy-MM-dd"

        dtpFechaInicioNavegacion.CustomFormat = "yyyy-MM-dd"
        dtpFechaFinNavegacion.CustomFormat = "yyyy-MM-dd"

        dtpFechaInicioArchivos.CustomFormat = "yyyy-MM-dd"
        dtpFechaFinArchivos.CustomFormat = "yyyy-MM-dd"
    End Sub

    ' Obtener fechas disponibles de CarrilAlarma.
    Private Sub ObtenerFecha()
        ' Dates come back newest first and are added in that order after the placeholder. A null
        ' Fecha is reported by the query as 2000-01-01, so it appears as its own entry at the end.
        Try
            ' Definir consulta.
            Dim cadenaConsultaOp As String = "select Distinct IsNull(Fecha,'2000-01-01') as Fecha from DetalleAlarma order by Fecha Desc;"

            ' Definir recepcion de datos.
            Dim dsFechas As New DataSet

            ' Asignar datos obtenidos a dataset.
            dsFechas = _conexionDatos.ObtenerFuenteDeDatos(cadenaConsultaOp)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(dsFechas) Then
                ' With no dates, not even the placeholder is added and the combo stays empty.
                Exit Sub
            End If

            ' Index 0 is the placeholder that CargarDetalleAlarma treats as "no date chosen".
            cboFecha.Items.Add("--Ninguna--")
            ' Mostrar datos.
            For Each dr As DataRow In dsFechas.Tables(0).Rows
                ' Obtener fecha sin hora.
                Dim fecha As Date = dr("Fecha").ToString.Trim
                cboFecha.Items.Add(fecha.ToString("yyyy-MM-dd"))
            Next
            ' Selecting index 0 raises SelectedValueChanged. The handler calls
            ' CargarDetalleAlarma, which returns at once for the placeholder, so no alarm query
            ' runs at load.
            cboFecha.SelectedIndex = 0
        Catch ex As Exception
            ' This is the only loader that also writes its failure to the Log table, using fixed
            ' IDs 1, 1, 1 and body "A".
            MessageBox.Show("Falla Obtener Fecha de Alarmas. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            '' Guardar log.
            GuardarLog(1, 1, ex.Message, 1, "A")
        End Try

    End Sub

    ''' <summary>
    ''' Called on every change of cboFecha. It loads up to txtNumeroFilas rows for the chosen day,
    ''' newest Consecutivo first.
    ''' </summary>
    Private Sub CargarDetalleAlarma()
        Try

            If cboFecha.SelectedIndex = 0 Then
                Exit Sub
            End If
            ' CInt throws on text that is not a number, and the Catch below turns that into the
            ' warning box. The combo text is already yyyy-MM-dd, so it is compared directly as a
            ' date literal.
            Dim SQL As String = "select Top " & CInt(txtNumeroFilas.Text) & " * from detallealarma " &
                               "where Fecha='" & cboFecha.Text.Replace("'", "''") & "' " &
                                "order by Consecutivo desc;"


            Dim data = New DataSet

            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                ' With no rows the grid is emptied, so it doesn't keep the previous query's rows.
                dgvAlarma.DataSource = Nothing
                Exit Sub
            End If

            'Envio de datos para mosttrar el datagrid
            dgvAlarma.DataSource = data.Tables(0)
            dgvAlarma.Refresh()
            'Obtener total de filas encontradas
            SQL = "select Max(Consecutivo) as Total from DetalleAlarma;"
            lblFilasEncontras.Text = ContabilizarFilas(SQL)
        Catch ex As Exception
            MessageBox.Show("Falla al consultar Detalle alarmas. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the value Maximo leaves in cantidadFilas, or 0 if it never sets it; the Long is
    ''' narrowed to Integer on the return. A failure of Maximo is thrown to the caller, which shows it.
    ''' </summary>
    Private Function ContabilizarFilas(ByVal consulta As String) As Integer
        ' Variables locales
        Dim cantidadFilas As Long = 0
        ' Contabilizar las transacciones.
        Dim exc As Exception = _conexionDatos.Maximo(consulta, cantidadFilas)
        If exc IsNot Nothing Then Throw exc
        Return cantidadFilas
    End Function

    ''' <summary>
    ''' Builds the insert by concatenating values. Single quotes are doubled and Nothing becomes an
    ''' empty string, so the text fields cannot break out of their literals. Rows written here are
    ''' the ones the Navegacion grid reads from Log.
    ''' </summary>
    Private Sub GuardarLog(ByVal usuarioID As Integer, ByVal menuID As Integer, ByVal observacion As String, ByVal carrilID As Integer, ByVal cuerpo As String)
        Try
            Dim sql As String = $"Insert Into [Log](UsuarioID,MenuID,Observacion,Fecha,CarrilID,Cuerpo)
                                      Values		   ({usuarioID},{menuID},'{If(observacion, "").Replace("'", "''")}','{Now.ToString("yyyy-MM-dd HH:mm:ss")}',{carrilID},'{If(cuerpo, "").Replace("'", "''")}');"
            ' Actualizar returns an exception instead of throwing, and nothing is done with it.
            ' The outer Catch also swallows errors, so a failed log write never interrupts the
            ' caller.
            Dim exc As Exception = _conexionDatos.Actualizar(sql)
            If exc IsNot Nothing Then
            End If
        Catch ex As Exception
            Dim msg As String = ex.Message
        End Try
    End Sub

    ' Obtener fechas disponibles de Operacion.
    Private Sub ObtenerFechaOperacion()
        ' Works the same way as ObtenerFecha, for Operacion.FechaOperacion. It also fills the
        ' operation count label from the highest RetiroID.
        Try
            ' Definir consulta.
            Dim cadenaConsultaOp As String = "select Distinct IsNull(FechaOperacion,'2000-01-01') as Fecha from Operacion order by Fecha Desc;"

            ' Definir recepcion de datos.
            Dim dsFechas As New DataSet

            ' Asignar datos obtenidos a dataset.
            dsFechas = _conexionDatos.ObtenerFuenteDeDatos(cadenaConsultaOp)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(dsFechas) Then
                Exit Sub
            End If

            cboFechaOperacion.Items.Add("--Ninguna--")
            ' Mostrar fechas disponibles.
            For Each dr As DataRow In dsFechas.Tables(0).Rows
                Dim fecha As Date = dr("Fecha").ToString.Trim
                cboFechaOperacion.Items.Add(fecha.ToString("yyyy-MM-dd"))
            Next
            cboFechaOperacion.SelectedIndex = 0

            'Obtener el total de filas
            cadenaConsultaOp = "select Max(RetiroID) as Total from Operacion;"
            ' This runs after the combo is filled. If the count fails, the combo stays usable, but
            ' the user still sees the date-failure warning.
            lblFilasOperacion.Text = ContabilizarFilas(cadenaConsultaOp)

        Catch ex As Exception
            MessageBox.Show("Falla al conseguir fecha de Operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same job as CargarDetalleAlarma for Operacion, ordered by RetiroID descending. It
    ''' does not refresh lblFilasOperacion; that label is set only at load.
    ''' </summary>
    Private Sub CargarDetalleOperacion()

        Try
            If cboFechaOperacion.SelectedIndex = 0 Then
                Exit Sub
            End If
            Dim SQL As String = "select top " & CInt(txtFilasOperacion.Text) & " * from Operacion " &
                                    "where FechaOperacion='" & cboFechaOperacion.Text.Replace("'", "''") & "' " &
                                     "order by RetiroID Desc;"

            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvOperacion.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar Datos
            dgvOperacion.DataSource = data.Tables(0)
            dgvOperacion.Refresh()
        Catch ex As Exception
            MessageBox.Show("Falla al encontrar los detalles de operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as ObtenerFecha, for DetalleTPV. The count label comes from the highest
    ''' ID.
    ''' </summary>
    Private Sub obtenerFechaTPV()
        Try
            ' Definir consulta.
            Dim cadenaConsultaOp As String = "select Distinct IsNull(Fecha,'2000-01-01') as Fecha from DetalleTPV order by Fecha Desc;"

            ' Definir recepcion de datos.
            Dim dsFechas As New DataSet

            ' Asignar datos obtenidos a dataset.
            dsFechas = _conexionDatos.ObtenerFuenteDeDatos(cadenaConsultaOp)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(dsFechas) Then
                Exit Sub
            End If

            cboFechaTpv.Items.Add("--Ninguna--")
            ' Mostrar fechas disponibles.
            For Each dr As DataRow In dsFechas.Tables(0).Rows
                Dim fecha As Date = dr("Fecha").ToString.Trim
                cboFechaTpv.Items.Add(fecha.ToString("yyyy-MM-dd"))
            Next
            cboFechaTpv.SelectedIndex = 0
            'Obtener el total de filas
            cadenaConsultaOp = "select Max(ID) as Total from DetalleTPV;"
            lblFilasTPV.Text = ContabilizarFilas(cadenaConsultaOp)

        Catch ex As Exception
            MessageBox.Show("Falla al conseguir fecha de TPV. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dgvTPV for the chosen TPV date, up to txtFilasTPV rows, highest ID first. Index 0
    ''' (the placeholder) or an empty combo does nothing.
    ''' </summary>
    Private Sub cargarDetalleTPV()

        Try
            If cboFechaTpv.SelectedIndex = 0 Then
                Exit Sub
            End If
            Dim SQL As String = "select top " & CInt(txtFilasTPV.Text) & " * from DetalleTPV " &
                                    "where Fecha='" & cboFechaTpv.Text.Replace("'", "''") & "' " &
                                     "order by ID Desc;"

            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvTPV.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar Datos
            dgvTPV.DataSource = data.Tables(0)
            dgvTPV.Refresh()
        Catch ex As Exception
            MessageBox.Show("Falla al encontrar los detalles de operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Triggered only by its button. The dates are read outside the Try, but reading
    ''' DateTimePicker.Value does not depend on user text. Rows are not ordered, so which rows TOP
    ''' keeps is left to the server.
    ''' </summary>
    Private Sub CargarDetallePre()
        ' Value.Date drops the time, so the range runs from midnight of the start day up to, but
        ' not including, midnight after the end day.
        Dim Desde As String = dtpFechaInicioPreclasificado.Value.Date.ToString("yyyy-MM-dd HH:mm:ss.0000000")
        ' Example: if start and end are the same day, Hasta is midnight of the next day, so
        ' exactly that one day is covered.
        Dim Hasta As String = dtpFechaFinPreclasificado.Value.Date.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss.0000000")

        Try
            ' This conversion runs inside the Try, so text that is not a whole number shows the
            ' warning box.
            Dim registros As Integer = txtFilasPre.Text
            If Desde = "" Then
                Exit Sub
            End If
            ' TOP uses the parenthesized form, so the count is an expression. A count of zero
            ' returns no rows and leaves the grid empty.
            Dim SQL As String = "select top (" & registros & ") * from DetectadosPRELog " &
                      "where FechaDeteccionECT >= '" & Desde & "' and FechaDeteccionECT < '" & Hasta & "';"


            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvPre.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar datos
            dgvPre.DataSource = data.Tables(0)
            dgvPre.Refresh()


        Catch ex As Exception
            MessageBox.Show("Falla al encontrar los detalles de PreClasificado. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same range pattern as CargarDetallePre, over LecturasHistorial.FechaProceso. The
    ''' seconds-only format is enough here because both bounds are always midnight.
    ''' </summary>
    Private Sub CargarDetalleTelepeaje()
        Dim Desde As String = dtpFechaInicioTelepeaje.Value.Date.ToString("yyyy-MM-dd HH:mm:ss")
        Dim Hasta As String = dtpFechaFinTelepeaje.Value.Date.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        Try
            ' Converted inside the Try; non-numeric text shows the warning box.
            Dim registros As Integer = txtTelepeaje.Text
            If Desde = "" Then
                Exit Sub
            End If
            Dim SQL As String = "select top (" & registros & ") * from LecturasHistorial " &
                      "where FechaProceso >= '" & Desde & "' and FechaProceso < '" & Hasta & "';"


            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvTele.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar datos
            dgvTele.DataSource = data.Tables(0)
            dgvTele.Refresh()


        Catch ex As Exception
            MessageBox.Show("Error al encontrar los detalles de operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same half-open day range, over DetectadosTelepeaje.Fecha, limited by txtTag.
    ''' </summary>
    Private Sub cargarDetalleTag()
        Dim Desde As String = dtpFechaInicioTag.Value.Date.ToString("yyyy-MM-dd HH:mm:ss")
        Dim Hasta As String = dtpFechaFinTag.Value.Date.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        Try
            ' Converted inside the Try; non-numeric text shows the warning box.
            Dim registros As Integer = txtTag.Text
            If Desde = "" Then
                Exit Sub
            End If
            Dim SQL As String = "select top (" & registros & ") * from DetectadosTelepeaje " &
                      "where Fecha >= '" & Desde & "' and Fecha < '" & Hasta & "';"


            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvTag.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar Datos
            dgvTag.DataSource = data.Tables(0)
            dgvTag.Refresh()
        Catch ex As Exception
            MessageBox.Show("Error al encontrar los detalles de operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' Queries the Log table that GuardarLog writes to. Failures logged by ObtenerFecha therefore
    ''' show up here when their day is in range.
    ''' </summary>
    Private Sub CargarDetalleNavegacion()
        Dim Desde As String = dtpFechaInicioNavegacion.Value.Date.ToString("yyyy-MM-dd HH:mm:ss")
        Dim Hasta As String = dtpFechaFinNavegacion.Value.Date.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        Try
            ' Converted inside the Try; non-numeric text shows the warning box.
            Dim registros As Integer = txtNavegacion.Text
            If Desde = "" Then
                Exit Sub
            End If
            Dim SQL As String = "select top (" & registros & ") * from Log " &
                      "where Fecha >= '" & Desde & "' and Fecha < '" & Hasta & "';"


            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvNavegacion.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar Datos
            dgvNavegacion.DataSource = data.Tables(0)
            dgvNavegacion.Refresh()


        Catch ex As Exception
            MessageBox.Show("Error al encontrar los detalles de operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same half-open day range, over HistorialArchivos.Fecha, limited by txtArchivo. As
    ''' in the other range loaders, the result has no ORDER BY.
    ''' </summary>
    Private Sub CargarArchivo()
        Dim Desde As String = dtpFechaInicioArchivos.Value.Date.ToString("yyyy-MM-dd HH:mm:ss")
        Dim Hasta As String = dtpFechaFinArchivos.Value.Date.AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        Try
            ' Converted inside the Try; non-numeric text shows the warning box.
            Dim registros As Integer = txtArchivo.Text
            If Desde = "" Then
                Exit Sub
            End If
            Dim SQL As String = "select top (" & registros & ") * from HistorialArchivos " &
                      "where Fecha >= '" & Desde & "' and Fecha < '" & Hasta & "';"


            Dim data = New DataSet
            'Obtencion de datos
            data = _conexionDatos.ObtenerFuenteDeDatos(SQL)

            ' ¿El dataset tiene datos?
            If Not _conexionDatos.EsFuenteDatosValido(data) Then
                dgvArchivos.DataSource = Nothing
                Exit Sub
            End If

            'Mostrar Datos
            dgvArchivos.DataSource = data.Tables(0)
            dgvArchivos.Refresh()
        Catch ex As Exception
            MessageBox.Show("Error al encontrar los detalles de operación. Causa: " & ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#Region "Eventos"
    ''' <summary>
    ''' This is the single entry point that creates the connection and fills the date lists. The
    ''' other handlers depend on it having run.
    ''' </summary>
    Private Sub frmLogCarril_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    ''' <summary>
    ''' This also fires when ObtenerFecha sets index 0 during load. CargarDetalleAlarma ignores that
    ''' case.
    ''' </summary>
    Private Sub cboFecha_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFecha.SelectedValueChanged
        CargarDetalleAlarma()
    End Sub

    Private Sub cboFechaOperacion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFechaOperacion.SelectedValueChanged
        CargarDetalleOperacion()
    End Sub

    Private Sub cboFechaTpv_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboFechaTpv.SelectedValueChanged
        cargarDetalleTPV()
    End Sub

    ''' <summary>
    ''' The five buttons each run one range query. None of them depends on the combo-box dates.
    ''' </summary>
    Private Sub btnConsultarPreclasificado_Click(sender As Object, e As EventArgs) Handles btnConsultarPreclasificado.Click
        CargarDetallePre()
    End Sub

    Private Sub btnConsultarTelepeaje_Click(sender As Object, e As EventArgs) Handles btnConsultarTelepeaje.Click
        CargarDetalleTelepeaje()
    End Sub

    Private Sub btnConsultarTag_Click(sender As Object, e As EventArgs) Handles btnConsultarTag.Click
        cargarDetalleTag()
    End Sub

    Private Sub btnConsultarNavegacion_Click(sender As Object, e As EventArgs) Handles btnConsultarNavegacion.Click
        CargarDetalleNavegacion()
    End Sub

    Private Sub btnConsultarArchivo_Click(sender As Object, e As EventArgs) Handles btnConsultarArchivo.Click
        CargarArchivo()
    End Sub
#End Region
End Class
End Namespace
