Namespace Negocio
    ''' <summary>
    ''' Acciones que se registran en [Log] (su valor va en la columna MenuID; frmTurno registra la
    ''' edición de turno con 21 y frmLogCarril sus fallas con 1).
    ''' </summary>
    Public Enum EnumAccionLog As Integer
        Editar = 20
    End Enum
End Namespace
