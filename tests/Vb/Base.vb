Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Negocio

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo común de las pruebas VB: Configuracion.xml junto a las pruebas apunta al stand-in de SQL Server
''' (SQL_PUERTO, 1433 por omisión); los formularios viven en un solo hilo de interfaz; los clics pasan
''' por los manejadores del propio control; las ventanas modales (MessageBox y formularios) se atienden
''' con un Timer mientras corren.
''' </summary>
Public Module Base
    Private ReadOnly _cola As New BlockingCollection(Of Action)

    Sub New()
        Dim ruta As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Configuracion.xml")
        Dim puerto As String = If(Environment.GetEnvironmentVariable("SQL_PUERTO"), "1433")
        File.WriteAllText(ruta, Regex.Replace(File.ReadAllText(ruta), "127\.0\.0\.1,\d+", "127.0.0.1," & puerto))
        ' frmXML: la ruta que da Administracion.exe.config (bajo xunit, sin ensamblado de entrada, Mono no lee el .config del dominio).
        Global.My.MySettings.Default("RutaConfiguracion") = ruta
        Dim hilo As New Thread(Sub()
                                   For Each accion As Action In _cola.GetConsumingEnumerable()
                                       accion()
                                   Next
                               End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    ''' <summary>Corre la prueba en el hilo de interfaz y regresa su falla tal cual.</summary>
    Public Sub EnUI(accion As Action)
        Dim falla As ExceptionDispatchInfo = Nothing
        Dim listo As New ManualResetEventSlim()
        _cola.Add(Sub()
                      Try
                          accion()
                      Catch ex As Exception
                          falla = ExceptionDispatchInfo.Capture(ex)
                      Finally
                          For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                              f.Dispose()
                          Next
                          listo.Set()
                      End Try
                  End Sub)
        listo.Wait()
        If falla IsNot Nothing Then falla.Throw()
    End Sub

    ''' <summary>
    ''' EnUI desde el directorio del programa (bin/Debug de App.vbproj), como lo arranca run.sh: frmCarril lee
    ''' PlazasDeCobro.xml del directorio actual.
    ''' </summary>
    Public Sub EnPrograma(accion As Action)
        Dim anterior As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../001_Administracion/src/bin/Debug")
        Try
            EnUI(accion)
        Finally
            Environment.CurrentDirectory = anterior
        End Try
    End Sub

    ''' <summary>Clic como el del usuario: el OnClick del control, que dispara sus manejadores.</summary>
    Public Sub Clic(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Corre accion; cada MessageBox que abra se cierra y su texto se regresa; cada otro formulario
    ''' modal pasa por responder (que lo cierra) o, sin responder, se cierra.
    ''' </summary>
    Public Function Modal(accion As Action, Optional responder As Action(Of Form) = Nothing) As List(Of String)
        Dim textos As New List(Of String)
        Dim vistos As New HashSet(Of Form)
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 150}
        AddHandler reloj.Tick, Sub()
                                   ' Sólo la ventana modal de más arriba: un MessageBox abierto desde el Load de otro formulario va primero.
                                   Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not vistos.Contains(x))
                                   If f Is Nothing Then Exit Sub
                                   vistos.Add(f)
                                   Dim campo As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If campo IsNot Nothing Then
                                       textos.Add(CStr(campo.GetValue(f)))
                                       f.Close()
                                   ElseIf responder IsNot Nothing Then
                                       responder(f)
                                   Else
                                       f.Close()
                                   End If
                               End Sub
        reloj.Start()
        Try
            accion()
            Application.DoEvents()
        Finally
            reloj.Stop()
            reloj.Dispose()
        End Try
        Return textos
    End Function

    ''' <summary>Clic en una celda de la cuadrícula: la hace actual y dispara CellClick y Click.</summary>
    Public Sub CeldaClic(grid As DataGridView, fila As Integer, Optional columna As Integer = 0)
        grid.CurrentCell = grid.Rows(fila).Cells(columna)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(columna, fila)})
        Clic(grid)
    End Sub

    ''' <summary>Un control del formulario por su nombre (para los que el diseñador declaró Private).</summary>
    Public Function Hijo(padre As Control, nombre As String) As Control
        Return padre.Controls.Find(nombre, True).Single()
    End Function

    ''' <summary>El formulario abierto de ese tipo, o Nothing.</summary>
    Public Function Abierto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Consulta directa a la base (con sus parámetros @nombre), para leer lo que escribió un formulario.</summary>
    Public Function Tabla(consulta As String, ParamArray parametros() As SqlParameter) As DataTable
        Dim datos As New ConexionDatos(True, 0)
        Dim fuente As DataSet = datos.ObtenerFuenteDeDatos(consulta, parametros)
        Assert.True(fuente IsNot Nothing, "falló la consulta: " & consulta)
        Return fuente.Tables(0)
    End Function

    Public Sub Escribir(sentencia As String, ParamArray parametros() As SqlParameter)
        Dim falla As Exception = New ConexionDatos(True, 0).Actualizar(sentencia, parametros)
        Assert.True(falla Is Nothing, If(falla Is Nothing, "", falla.Message))
    End Sub

    ''' <summary>Caseta 1 activa con su carril 1 activo (lo que las pantallas leen como "caseta activa").</summary>
    Public Sub CasetaActiva()
        Escribir("delete from Caseta; insert into Caseta (CasetaID, Descripcion, EsActivo) values (1, 'PELDARIA', 1);" &
                 "delete from Carril; insert into Carril (CarrilID, Cuerpo, CasetaID, Caseta, TipoTXT, Plaza, Activo) values (1, 'A', 1, 'PELDARIA', 'PELDARIA', 'PELDARIA', 1);")
    End Sub

    ''' <summary>DataSet como el que arma el login: el renglón del usuario.</summary>
    Public Function Usuario(usuarioTipoID As Integer) As DataSet
        Dim ds As New DataSet
        Dim t As DataTable = ds.Tables.Add()
        t.Columns.Add("UsuarioID", GetType(Integer))
        t.Columns.Add("UsuarioTipoID", GetType(Integer))
        t.Columns.Add("Nombre")
        t.Rows.Add(1, usuarioTipoID, "ADMIN")
        Return ds
    End Function
End Module
