' Shows a settings XML file, whose path comes from application settings, and lets the user write
' it back. On load the form adds eleven string columns to a shared table, reads the file and binds
' its first table to the reading grid with a status message. Exporting copies the grid rows into
' the shared table, overwrites the same file, then rereads it so the second grid shows what was
' saved.
Imports System.Data
Imports System.Xml
Imports Negocio.NConfiguracion
Namespace Administracion
Public Class frmXML
    ''' <summary>
    ''' Columns are added only in the Load handler, and the name "tbl" becomes each row's element
    ''' name in the written XML.
    ''' </summary>
    Dim _dat As DataTable = New DataTable("tbl")
    Dim _ruta As String = My.Settings.RutaConfiguracion

    Private Sub frmXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim estatus As String = ""

        _dat.Columns.Add("EsAuditor")
        _dat.Columns.Add("MostrarSenal")
        _dat.Columns.Add("ActualizarTarifas")
        _dat.Columns.Add("EsPeajeCerrado")
        _dat.Columns.Add("TomarFoto")
        _dat.Columns.Add("Encriptar")
        _dat.Columns.Add("LogTLP")
        _dat.Columns.Add("MostrarFolio")
        _dat.Columns.Add("LogPiso")
        _dat.Columns.Add("ConexionAccessLocal")
        _dat.Columns.Add("ConexionAccessRemoto")

        ' The returned DataSet is ignored here because ObtenerXML already binds the grid.
        ObtenerXML(estatus)

        txtEstatus.Text = estatus
    End Sub

    Public Function ObtenerXML(ByRef estatus As String) As DataSet
        Try
            Dim tabla As DataSet = New DataSet

            tabla.ReadXml(_ruta)

            ' If the file yields no table at all, Tables(0) throws and the catch below reports it.
            If tabla.Tables(0).Rows.Count <= 0 Then
                estatus = "No se importaron los datos correctamente"
            Else
                estatus = "Datos importados exitosamente"
            End If

            dgvLeer.DataSource = tabla.Tables(0)

            Return tabla
        Catch ex As Exception
            MessageBox.Show("Falla Obtener Fecha. Causa: " + ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            estatus = ex.Message
            ' Callers receive Nothing on failure, with the exception text left in estatus.
            Return Nothing
        End Try
    End Function

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        Try
            Dim dr As DataRow
            If _dat.Rows.Count > 0 Then
                ' Clearing first keeps repeated exports from writing duplicate rows.
                _dat.Rows.Clear()
            End If

            If dgvLeer.Rows.Count > 0 Then
                For Each row As DataGridViewRow In dgvLeer.Rows
                    ' A row whose EsAuditor cell is empty stops the loop, so that row and any
                    ' later rows are not exported.
                    If row.Cells("EsAuditor").Value Is Nothing Then
                        Exit For
                    End If

                    dr = _dat.NewRow
                    ' An empty cell in any other column throws here, and the whole export is then
                    ' abandoned.
                    dr("EsAuditor") = row.Cells("EsAuditor").Value.ToString
                    dr("MostrarSenal") = row.Cells("MostrarSenal").Value.ToString
                    dr("ActualizarTarifas") = row.Cells("ActualizarTarifas").Value.ToString
                    dr("EsPeajeCerrado") = row.Cells("EsPeajeCerrado").Value.ToString
                    dr("TomarFoto") = row.Cells("TomarFoto").Value.ToString
                    dr("Encriptar") = row.Cells("Encriptar").Value.ToString
                    dr("LogTLP") = row.Cells("LogTLP").Value.ToString
                    dr("MostrarFolio") = row.Cells("MostrarFolio").Value.ToString
                    dr("LogPiso") = row.Cells("LogPiso").Value.ToString
                    dr("ConexionAccessLocal") = row.Cells("ConexionAccessLocal").Value.ToString
                    dr("ConexionAccessRemoto") = row.Cells("ConexionAccessRemoto").Value.ToString
                    _dat.Rows.Add(dr)
                Next row

                If _dat.Rows.Count > 0 Then
                    _dat.WriteXml(_ruta)

                    Dim estatus As String = ""
                    ' Rereading also rebinds dgvLeer; if it fails, configuracion is Nothing and
                    ' the next line throws into the catch.
                    Dim configuracion As DataSet = ObtenerXML(estatus)

                    dgvExpo.DataSource = configuracion.Tables(0)
                    txtEstatus.Text = estatus
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Falla exportar XML. Causa: " + ex.Message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
End Namespace
