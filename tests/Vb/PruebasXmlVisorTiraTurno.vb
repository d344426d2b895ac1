Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Administracion
Imports Negocio

''' <summary>
''' Las pantallas frmXML, frmVisor, frmTiraCarril y frmDetalleTurno.
''' </summary>
Public Class PruebasXmlVisorTiraTurno
    <Fact>
    Public Sub XmlLeeYExportaConfiguracion()
        ' Configuracion.xml completo (el que se entrega), con la conexión de estas pruebas.
        Dim ruta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Configuracion.xml")
        ' The connection string comes from the running configuration. It then replaces each "Data
        ' Source=" text, up to the next '<', in the delivered file, so the copied
        ' Configuracion.xml points at this test database.
        Dim conexion As String = NConfiguracion.ObtenerValor("ConexionAccessLocal")
        ' The relative path climbs four folders from the build output to the delivered file, so it
        ' depends on that output layout.
        Dim entregado As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../001_Administracion/src/Configuracion.xml"))
        File.WriteAllText(ruta, Regex.Replace(entregado, "Data Source=[^<]*", conexion))
        EnUI(Sub()
                 Dim f As New frmXML()
                 ' Showing frmXML is expected to import the file without raising anything Modal
                 ' catches, and to report the import in txtEstatus.
                 Assert.Empty(Modal(Sub() f.Show()))
                 Assert.Equal("Datos importados exitosamente", f.txtEstatus.Text)
                 f.dgvLeer.Rows(0).Cells("EsAuditor").Value = "1"
                 Assert.Empty(Modal(Sub() Clic(Hijo(f, "btnExportar"))))
                 Assert.Equal("1", f.dgvExpo.Rows(0).Cells("EsAuditor").Value)
             End Sub)
        Dim ds As New DataSet
        ds.ReadXml(ruta)
        Assert.Equal("1", ds.Tables(0).Rows(0)("EsAuditor"))
        Assert.Equal(conexion, ds.Tables(0).Rows(0)("ConexionAccessRemoto"))
    End Sub

    <Fact>
    Public Sub VisorMuestraElTxtElegidoDescifrandoLosRenglonesCifrados()
        Dim ruta As String = Path.Combine(Path.GetTempPath(), "carril1.txt")
        ' The first line is written in plain text and the second is encrypted with Encriptar. The
        ' viewer must show the first as it is and the second decrypted.
        File.WriteAllLines(ruta, {"TIRA CARRIL 1", New Encriptar().Encriptar("T01A 25.00")})
        EnUI(Sub()
                 Dim v As New frmVisor(Nothing)
                 v.Show()
                 Assert.Equal("", v.txtVisor.Text)
                 Modal(Sub() Clic(v.btnAbrir), Sub(d)
                                                   ' El diálogo de archivo de Mono: se escribe la ruta y se pulsa Abrir.
                                                   Dim dialogo As Object = d.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
                                                   ' The dialog's controls are private fields of
                                                   ' FileDialog, so they are read by reflection with
                                                   ' NonPublic binding. This ties the test to that
                                                   ' implementation.
                                                   Dim campo = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialogo)
                                                   CType(campo("fileNameComboBox"), ComboBox).Text = ruta
                                                   Clic(campo("openSaveButton"))
                                               End Sub)
                 Assert.Equal({"TIRA CARRIL 1", "T01A 25.00"}, v.txtVisor.Lines)
             End Sub)
    End Sub

    <Fact>
    Public Sub TiraCarrilMuestraLasTransaccionesDelCarrilYSeRecorre()
        CasetaActiva()
        ' Lane 2 is added inactive. Lane 1 gets three Aforo rows inserted out of time order, so
        ' the grid must sort them by Fecha: T01A at 08:00, T02B at 10:00, T03B at 12:00. T05C
        ' belongs only to lane 2.
        Escribir("insert into Carril (CarrilID, Cuerpo, CasetaID, Activo) values (2, 'B', 1, 0); delete from Aforo;" &
                 "insert into Aforo (Fecha, CasetaID, CarrilID, VehiculoID, Importe) values ('2026-01-01 10:00:00', 1, 1, 'T02B', 20);" &
                 "insert into Aforo (Fecha, CasetaID, CarrilID, VehiculoID, Importe) values ('2026-01-01 08:00:00', 1, 1, 'T01A', 10);" &
                 "insert into Aforo (Fecha, CasetaID, CarrilID, VehiculoID, Importe) values ('2026-01-01 12:00:00', 1, 1, 'T03B', 30);" &
                 "insert into Aforo (Fecha, CasetaID, CarrilID, VehiculoID, Importe) values ('2026-01-01 09:00:00', 1, 2, 'T05C', 50);")
        EnUI(Sub()
                 Dim f As New frmTiraCarril()
                 f.Show()
                 Dim vehiculos = Function() String.Join(" ", f.dgvTira.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("VehiculoID").Value))
                 Assert.Equal("T01A T02B T03B", vehiculos())
                 Dim recorrido As New List(Of Integer)
                 For Each b As Button In {f.btnUltimo, f.btnAdelante, f.btnAtras, f.btnPrimero, f.btnAtras, f.btnAdelante}
                     Clic(b)
                     recorrido.Add(f.dgvTira.CurrentCell.RowIndex)
                 Next
                 ' Trace: Ultimo goes to row 2 and Adelante stays at 2. Atras goes to 1 and
                 ' Primero to 0. Atras stays at 0 and Adelante goes to 1. Navigation stops at both
                 ' ends instead of wrapping.
                 Assert.Equal({2, 2, 1, 0, 0, 1}, recorrido)
                 ' Index 1 must select lane 2, so the lane list includes the inactive lane.
                 f.cboCarril.SelectedIndex = 1
                 Assert.Equal("T05C", vehiculos())
             End Sub)
    End Sub

    <Fact>
    Public Sub DetalleTurnoMuestraLosDeLaCasetaActiva()
        CasetaActiva()
        ' The row with CasetaID 2 (user 8) must be left out, and users 7 and 9 from caseta 1 must
        ' appear in that order.
        Escribir("delete from DetalleTurno;" &
                 "insert into DetalleTurno (CasetaID, CarrilID, TurnoID, UsuarioID, FechaInicio) values (1, 1, 1, 7, '2026-01-01 06:00:00');" &
                 "insert into DetalleTurno (CasetaID, CarrilID, TurnoID, UsuarioID, FechaInicio) values (2, 1, 1, 8, '2026-01-01 06:00:00');" &
                 "insert into DetalleTurno (CasetaID, CarrilID, TurnoID, UsuarioID, FechaInicio) values (1, 1, 2, 9, '2026-01-01 14:00:00');")
        EnUI(Sub()
                 Dim f As New frmDetalleTurno()
                 f.Show()
                 Assert.Equal("7 9", String.Join(" ", f.dgvLista.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("UsuarioID").Value)))
             End Sub)
    End Sub
End Class
