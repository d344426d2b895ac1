Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Apoyo de las pruebas de Negocio (además de Base): lecturas de un valor, la caseta activa y un
''' cerrador de cuadros modales que contesta por el usuario: MessageBox con la respuesta elegida
''' (Sí/Aceptar), diálogos de archivo/carpeta con una ruta y formularios modales en orden.
''' </summary>
Public Module NegocioBD
    ''' <summary>Primer valor de la consulta (Nothing si no hay filas).</summary>
    Public Function Valor(consulta As String, ParamArray parametros() As SqlParameter) As Object
        Dim t As DataTable = Tabla(consulta, parametros)
        Return If(t.Rows.Count > 0, t.Rows(0)(0), Nothing)
    End Function

    ''' <summary>Deja activa sólo la caseta indicada (muchas pantallas usan "Top 1 ... EsActivo=1").</summary>
    Public Sub ActivarCaseta(casetaID As Integer, descripcion As String)
        Escribir("UPDATE Caseta SET EsActivo=0")
        If Tabla("SELECT CasetaID FROM Caseta WHERE CasetaID=@CasetaID", New SqlParameter("@CasetaID", casetaID)).Rows.Count = 0 Then
            Escribir("INSERT INTO Caseta (CasetaID, Descripcion, EsActivo) VALUES (@CasetaID,@Descripcion,1)",
                     New SqlParameter("@CasetaID", casetaID), New SqlParameter("@Descripcion", descripcion))
        Else
            Escribir("UPDATE Caseta SET EsActivo=1 WHERE CasetaID=@CasetaID", New SqlParameter("@CasetaID", casetaID))
        End If
    End Sub

    ''' <summary>Llama un manejador privado del formulario (p. ej. un clic en la cuadrícula).</summary>
    Public Sub Invocar(objeto As Object, metodo As String, ParamArray args() As Object)
        Try
            objeto.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(objeto, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>Control hijo por nombre (para los privados del diseñador).</summary>
    Public Function Hallar(padre As Control, nombre As String) As Control
        Return padre.Controls.Find(nombre, True)(0)
    End Function

End Module

''' <summary>
''' Contesta los cuadros modales que abre el código probado. Cada MessageBox se anota en Mensajes
''' y se contesta con Respuesta; los demás formularios modales se entregan, en orden, a las
''' acciones de la cola (que llenan el formulario y lo cierran).
''' </summary>
Public Class NegocioDialogos
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.OK
    Private ReadOnly _acciones As New Queue(Of Action(Of Form))
    Private ReadOnly _atendidos As New HashSet(Of Form)
    Private WithEvents _reloj As New Timer With {.Interval = 150}

    Public Sub New(ParamArray acciones() As Action(Of Form))
        For Each a As Action(Of Form) In acciones
            _acciones.Enqueue(a)
        Next
        _reloj.Start()
    End Sub

    Public Sub Agregar(accion As Action(Of Form))
        _acciones.Enqueue(accion)
    End Sub

    ''' <summary>Un diálogo de archivo o carpeta que contesta con la ruta dada.</summary>
    Public Shared Function Ruta(valor As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim privado As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                   Dim dueno As Object = f.GetType().GetField("owner", privado).GetValue(f)
                   If TypeOf dueno Is FileDialog Then
                       ' Como el usuario: escribe el nombre y oprime Abrir.
                       CType(GetType(FileDialog).GetField("fileNameComboBox", privado).GetValue(dueno), ComboBox).Text = valor
                       CType(GetType(FileDialog).GetField("openSaveButton", privado).GetValue(dueno), Button).PerformClick()
                   Else
                       CType(dueno, FolderBrowserDialog).SelectedPath = valor
                       f.DialogResult = DialogResult.OK
                   End If
               End Sub
    End Function

    Private Sub Revisar(sender As Object, e As EventArgs) Handles _reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse _atendidos.Contains(f) Then Continue For
            _atendidos.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                f.DialogResult = Respuesta
            ElseIf _acciones.Count > 0 Then
                _acciones.Dequeue()(f)
            Else
                f.DialogResult = DialogResult.Cancel
            End If
            Exit For
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _reloj.Stop()
        _reloj.Dispose()
    End Sub
End Class
