Namespace Negocio.Entidades
    ''' <summary>
    ''' Una fila de la tabla Tarifa (una clase vehicular de un tipo de pago). Es Structure porque
    ''' frmTarifa declara _tarifa sin crearla con New.
    ''' </summary>
    Public Structure Tarifa
        Public CasetaID As Integer
        Public TramoID As Integer
        Public TipoPagoID As String
        Public VehiculoID As String
        Public Importe As Decimal
        Public FechaInicio As Date
        Public FechaFin As Date
        Public ImporteEjeLigero As Decimal
        Public ImporteEjePesado As Decimal
        Public Activo As Boolean
        Public Enproceso As Boolean
        Public MEE As Boolean
    End Structure
End Namespace
