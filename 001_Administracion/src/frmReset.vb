' Provides an administration window for destructive and maintenance operations on the operational
' SQL Server database: emptying the operational tables, running a stored maintenance procedure,
' writing a full backup to a chosen folder, and running an emergency consistency repair. Each
' operation builds a SQL text and passes it to the one ConexionDatos instance through Actualizar,
' which reports failure by returning an Exception rather than throwing it. That instance is
' created when the form is built and recreated on Load, and every handler reuses it. Results are
' shown in message boxes, except the repair, which writes to the txtEstatus box.
Namespace Administracion
Public Class frmReset

    Private _excepcion As Exception = Nothing
    Private _mensaje As String = String.Empty
    Private _edicion As Boolean
    Private _datos As New Negocio.ConexionDatos(True, 0)
    Private _fuenteDatos As New DataSet
    Private _dataAdapter As New SqlClient.SqlDataAdapter
    Private _consulta As String = String.Empty
    Private _seleccion As String = String.Empty
    Private _seleccionVista As String = String.Empty
    Public _esSoloNumeros As Boolean
    Public _objetoTextBox As TextBox
    Public _esBotonDelete As Boolean
    Private Shared _instancia As frmFolio

    Private _operacionID As Int16
    Private _consecutivo As Integer = 0

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Inicializar()
        _datos = New Negocio.ConexionDatos(True, 0)
    End Sub

    Private Sub InicializarBase()
        ' All statements go to the server as one batch in a single Actualizar call. TRUNCATE
        ' empties each table and resets its identity seed. Folio is updated rather than truncated,
        ' so its row is kept with Folio and Secuencial set to zero.
        _consulta = "truncate table DetalleTurno; " + vbCrLf +
                    "truncate table Operacion; " + vbCrLf +
                    "truncate table HistorialTurno;" + vbCrLf +
                    "truncate table Aforo; " + vbCrLf +
                    "truncate table AforoTemporal; " + vbCrLf +
                    "truncate table HistorialTurno; " + vbCrLf +
                    "truncate table DetectadosTemporal;" + vbCrLf +
                    "truncate table DetectadosPREManual;" + vbCrLf +
                    "truncate table DetectadosPRE;" + vbCrLf +
                    "truncate table DetectadosPRELog;" + vbCrLf +
                    "Truncate table DetectadosTelepeaje;" + vbCrLf +
                    "Truncate table DetalleAlarma;" + vbCrLf +
                    "Update Folio Set Folio=0, Secuencial = 0;" + vbCrLf +
                    "Truncate Table LecturasHistorial;" + vbCrLf +
                    "Truncate Table HistorialArchivos;" + vbCrLf +
                    "Truncate Table [Log];" + vbCrLf +
                    "Truncate Table DetalleAccion;" + vbCrLf +
                    "Truncate Table DetalleTPV;"


        ' Actualizar signals failure by returning the Exception, so the result is tested instead
        ' of caught.
        Dim ex As Exception = _datos.Actualizar(_consulta)

        If ex IsNot Nothing Then
            MessageBox.Show("Falla inicializar base causa: " & ex.Message)
        Else
            MessageBox.Show("Base inicializada con éxito", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


    Private Sub frmReset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicializar()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' Any answer other than Yes, including closing the dialog, returns before any table is
        ' touched.
        If MessageBox.Show("¿Está seguro que desea inicializar la base de datos? Se borrarán todos los datos de operación.", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If

        InicializarBase()

        ' The form closes after the reset whether it succeeded or failed, once the result message
        ' is dismissed.
        Me.Close()

    End Sub

    Private Sub btnMantanimiento_Click(sender As Object, e As EventArgs) Handles btnMantanimiento.Click
        RealizarMantenimiento()
    End Sub

    Private Sub RealizarMantenimiento()
        ' The maintenance work is done entirely by the spMantenimiento stored procedure; this
        ' method only starts it and reports the outcome.
        _consulta = "EXECUTE spMantenimiento"
        Dim ex As Exception = _datos.Actualizar(_consulta)

        If ex IsNot Nothing Then
            MessageBox.Show("Falla mantenimiento base causa: " & ex.Message)
        Else
            MessageBox.Show("Proceso con éxito", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub CopiarBaseDeDatos()
        If My.Computer.FileSystem.DirectoryExists(txtRuta.Text) Then
        Else
            My.Computer.FileSystem.CreateDirectory(txtRuta.Text)
        End If


        Dim rutadestino As String = txtRuta.Text

        ' The name follows Respaldo_al_<day>_<month name>_<year>_<hour>_<minute>.bak with no zero
        ' padding, so 9:05 gives _9_5. Two backups in the same minute share a name, and because no
        ' WITH INIT is given, the second is appended to the same file.
        Dim respaldo As String = rutadestino & "\" + "Respaldo_al_" & Now.Day & "_" & MonthName(Now.Month, False) & "_" & Now.Year & "_" & Hour(TimeOfDay) & "_" & Minute(TimeOfDay) & ".bak"

        Try

            ' Doubling single quotes stops a path that contains an apostrophe from ending the SQL
            ' string literal early.
            Dim _consultaBD As String = "BACKUP DATABASE Peaje_PELDARIA TO DISK = '" + respaldo.Replace("'", "''") + "'"
            Dim ex As Exception = _datos.Actualizar(_consultaBD)

            If ex IsNot Nothing Then
                MessageBox.Show("Falla copia base causa: " & ex.Message)
            Else
                MessageBox.Show("Base copiada con éxito", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The path box is cleared only on success, so a failed path stays visible.
                txtRuta.Text = ""
            End If


        Catch ex As Exception
            MessageBox.Show("Falla copia base: " & ex.Message)
        End Try

    End Sub

    Private Sub btnCopiarBase_Click(sender As Object, e As EventArgs) Handles btnCopiarBase.Click
        ' The method goes on only when the user confirms with OK, and the emptiness check stops an
        ' empty path from reaching the backup.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRuta.Text = FolderBrowserDialog1.SelectedPath

            If String.IsNullOrEmpty(txtRuta.Text) Then
                MessageBox.Show("Debe seleccionar una ruta válida.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            CopiarBaseDeDatos()

        End If
    End Sub

    Private Sub btnRestaurar_Click(sender As Object, e As EventArgs) Handles btnRestaurar.Click

    End Sub

    Private Sub bntArreglar_Click(sender As Object, e As EventArgs) Handles bntArreglar.Click

        If MessageBox.Show("¿Está seguro que desea reparar la base de datos, podría dañarse por completo la base de datos?", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If

        ' The order matters. sp_resetstatus clears a suspect flag, EMERGENCY allows access to a
        ' damaged database, and the first CHECKDB reports damage. SINGLE_USER WITH ROLLBACK
        ' IMMEDIATE disconnects other sessions because REPAIR_ALLOW_DATA_LOSS needs single-user
        ' mode, and MULTI_USER reopens the database.
        Dim consultaArreglo As String = "EXEC sp_resetstatus Peaje_PELDARIA;
        ALTER DATABASE [Peaje_PELDARIA] SET EMERGENCY
        DBCC checkdb([Peaje_PELDARIA])
        ALTER DATABASE [Peaje_PELDARIA] SET SINGLE_USER WITH ROLLBACK IMMEDIATE
        DBCC CheckDB ([Peaje_PELDARIA], REPAIR_ALLOW_DATA_LOSS)
        ALTER DATABASE [Peaje_PELDARIA] SET MULTI_USER"

        Dim ex As Exception = _datos.Actualizar(consultaArreglo)

        If ex IsNot Nothing Then
            ' If the batch stopped partway, the database may still be in single-user mode, so
            ' MULTI_USER is sent again and its own result is ignored.
            _datos.Actualizar("ALTER DATABASE [Peaje_PELDARIA] SET MULTI_USER")
            ' The error text is shown in red and success in green, in the same status box.
            txtEstatus.Text = ex.Message
            txtEstatus.Visible = True
            txtEstatus.BackColor = Color.Red
        Else
            txtEstatus.Text = "Base arreglada con éxito"
            txtEstatus.Visible = True
            txtEstatus.BackColor = Color.Green
        End If
    End Sub
End Class
End Namespace
