Namespace Administracion
''' <summary>
''' El teclado QWERTY de frmTecladoCarril, ligado a frmUsuario: escribe en su _objetoTextBox y al
''' salir vuelve a habilitar su PictureTeclado.
''' </summary>
Public Class frmTeclado
    Sub New(frm As frmUsuario)
        MyBase.New(frm)
        InitializeComponent()
    End Sub
End Class
End Namespace
