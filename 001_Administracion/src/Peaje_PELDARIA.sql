-- Peaje_PELDARIA: base de datos del programa de administración de casetas.
-- Tablas que leen y escriben las pantallas, procedimientos stp_* de CasetaMDI, spAforo_Fecha,
-- spMantenimiento y los catálogos que ninguna pantalla da de alta (UsuarioTipo, SentidoCarril,
-- Vehiculo) más el usuario ADMIN (UsuarioID 1, contraseña 1234).
CREATE DATABASE Peaje_PELDARIA
GO
USE Peaje_PELDARIA
GO

-- ===================== Catálogos de la caseta =====================
CREATE TABLE Caseta (
    CasetaID int NOT NULL PRIMARY KEY,
    Descripcion varchar(100) NOT NULL,
    EsActivo bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE Tramo (
    TramoID int NOT NULL PRIMARY KEY,
    Descripcion varchar(100) NOT NULL
)
GO
CREATE TABLE CasetaTramo (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasetaID int NOT NULL,
    TramoID int NOT NULL,
    Activo bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE ModoOperacion (
    OperacionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Operacion varchar(50) NOT NULL,
    Impresiones int NOT NULL DEFAULT 0,
    Tiempo int NOT NULL DEFAULT 0,
    EsActivo bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE TipoPago (
    TipoPagoID varchar(10) NOT NULL,
    Tipo varchar(50) NOT NULL,
    EsMarcacion bit NOT NULL DEFAULT 0,
    Activo varchar(10) NOT NULL DEFAULT 'Activo',
    CasetaID int NOT NULL,
    EsTemporal bit NOT NULL DEFAULT 0,
    PRIMARY KEY (CasetaID, TipoPagoID)
)
GO
CREATE TABLE ModoOperacionDetalle (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasetaID int NOT NULL,
    TipoPagoID varchar(10) NOT NULL,
    OperacionID int NOT NULL,
    Activo bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE TipoAlarma (
    TipoAlarmaID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Descripcion varchar(100) NOT NULL
)
GO
CREATE TABLE Alarma (
    AlarmaID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TipoAlarmaID int NOT NULL,
    Descripcion varchar(200) NOT NULL
)
GO
CREATE TABLE SentidoCarril (
    SentidoID int NOT NULL PRIMARY KEY,
    Descripcion varchar(50) NULL
)
GO
-- frmCarril lee las columnas 0 a 37 por posición: no cambiar su orden.
CREATE TABLE Carril (
    CarrilID int NOT NULL,
    CarrilNacional varchar(20) NOT NULL DEFAULT '',
    Cuerpo varchar(10) NOT NULL DEFAULT '',
    CasetaID int NOT NULL,
    Caseta varchar(100) NOT NULL DEFAULT '',
    TramoID int NOT NULL DEFAULT 0,
    Tramo varchar(100) NOT NULL DEFAULT '',
    IPServidor varchar(50) NOT NULL DEFAULT '',
    Telepeaje varchar(50) NOT NULL DEFAULT '',
    FTP varchar(100) NOT NULL DEFAULT '',
    Operacion varchar(50) NULL,
    OperacionID int NOT NULL DEFAULT 0,
    Aforo varchar(10) NULL,
    Tolerancia int NULL,
    EsReversible bit NOT NULL DEFAULT 0,
    IPReversible varchar(50) NOT NULL DEFAULT '',
    EsManual bit NOT NULL DEFAULT 0,
    IVA int NOT NULL DEFAULT 0,
    TiempoEAP int NOT NULL DEFAULT 0,
    OmitirTolerancia bit NOT NULL DEFAULT 0,
    MaximoDE int NOT NULL DEFAULT 0,
    OpcionesCorte bit NOT NULL DEFAULT 0,
    ValidaLogin bit NOT NULL DEFAULT 0,
    MostrarConfiguracion bit NOT NULL DEFAULT 0,
    ForzarCorte bit NOT NULL DEFAULT 0,
    ImprimirTira bit NOT NULL DEFAULT 0,
    EncriptarTira bit NOT NULL DEFAULT 0,
    PDFTira bit NOT NULL DEFAULT 0,
    IPFPLocal varchar(50) NOT NULL DEFAULT '',
    SolicitarFondoInicial bit NOT NULL DEFAULT 0,
    SolicitarAutorizacion bit NOT NULL DEFAULT 0,
    SolicitarPlacas bit NOT NULL DEFAULT 0,
    MostrarTramos bit NOT NULL DEFAULT 0,
    MismaTarifaTramos bit NOT NULL DEFAULT 0,
    CobrarEEL bit NOT NULL DEFAULT 0,
    UnidadUSB varchar(10) NOT NULL DEFAULT '',
    EstadoID int NULL,
    SentidoID int NOT NULL DEFAULT 1,
    TipoTXT varchar(100) NOT NULL DEFAULT '',
    MostrarDisplay bit NOT NULL DEFAULT 0,
    MostrarMarcacion bit NOT NULL DEFAULT 0,
    Mini bit NOT NULL DEFAULT 0,
    Plaza varchar(100) NOT NULL DEFAULT '',
    Activo bit NOT NULL DEFAULT 0,
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
-- Configuración de cada carril (frmIni): Id y las columnas en el orden de GuardarPlaza.
CREATE TABLE Plazas (
    Id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasetaID int NOT NULL DEFAULT 0,
    Carril int NOT NULL DEFAULT 0,
    Cuerpo varchar(200) NOT NULL DEFAULT '',
    ActivarLogECT int NOT NULL DEFAULT 0,
    ActivarLogEAP int NOT NULL DEFAULT 0,
    ActivarLogTitulacion int NOT NULL DEFAULT 0,
    ActivarLogTeclado int NOT NULL DEFAULT 0,
    simulaPOS int NOT NULL DEFAULT 0,
    TiempoPago int NOT NULL DEFAULT 0,
    TiempoEAP int NOT NULL DEFAULT 0,
    MostrarAforo int NOT NULL DEFAULT 0,
    ConAsistente int NOT NULL DEFAULT 0,
    ActivarLogECTR int NOT NULL DEFAULT 0,
    SinPulso int NOT NULL DEFAULT 0,
    ComandoConEspacio int NOT NULL DEFAULT 0,
    ToleranciaLectura int NOT NULL DEFAULT 0,
    CobroTLPAutomatico int NOT NULL DEFAULT 0,
    TiempoEliminaPlaca int NOT NULL DEFAULT 0,
    EliminarPLacas int NOT NULL DEFAULT 0,
    FTPRespaldoPlacas varchar(200) NOT NULL DEFAULT '',
    MostrarCancelados int NOT NULL DEFAULT 0,
    RetardoHiloDisplayPOS int NOT NULL DEFAULT 0,
    TipoClasificacion varchar(200) NOT NULL DEFAULT '',
    unsolopulsobarrera int NOT NULL DEFAULT 0,
    telepeajePRE int NOT NULL DEFAULT 0,
    IncluyeNumeroCliente int NOT NULL DEFAULT 0,
    TotalNumeroCliente int NOT NULL DEFAULT 0,
    EsResolucionMenor1024 int NOT NULL DEFAULT 0,
    MostrarTextoRelevadores int NOT NULL DEFAULT 0,
    ValidarEstatusBase int NOT NULL DEFAULT 0,
    MostrarDisplayLCD int NOT NULL DEFAULT 0,
    RetardoCobroTLP int NOT NULL DEFAULT 0,
    EsperarLoopCabina int NOT NULL DEFAULT 0,
    MostrarBotonELU int NOT NULL DEFAULT 0,
    MostrarBotonIAV int NOT NULL DEFAULT 0,
    TiempoSonidoAlarma int NOT NULL DEFAULT 0,
    RetardoBajaBarrera int NOT NULL DEFAULT 0,
    SemaforoPorTiempo int NOT NULL DEFAULT 0,
    GuardarTagRechazados int NOT NULL DEFAULT 0,
    TiempoCaducadoLecturas int NOT NULL DEFAULT 0,
    ControlTarjeta int NOT NULL DEFAULT 0,
    ValidarSesionCR int NOT NULL DEFAULT 0,
    TitulacionPorAIX int NOT NULL DEFAULT 0,
    UsuarioAIX varchar(200) NOT NULL DEFAULT '',
    PasswordAIX varchar(200) NOT NULL DEFAULT '',
    URL varchar(200) NOT NULL DEFAULT '',
    URLAIX varchar(200) NOT NULL DEFAULT '',
    MostrarBateria int NOT NULL DEFAULT 0,
    RangoSincronizacion int NOT NULL DEFAULT 0,
    RangoDesconexion int NOT NULL DEFAULT 0,
    RangoReplicacion int NOT NULL DEFAULT 0,
    RetardoCobro int NOT NULL DEFAULT 0,
    AlarmaECT int NOT NULL DEFAULT 0,
    AlarmaEAP int NOT NULL DEFAULT 0,
    AlarmaTarjeta int NOT NULL DEFAULT 0,
    ProcesarAlarma int NOT NULL DEFAULT 0,
    TiempoProcesarAlarmaEAP int NOT NULL DEFAULT 0,
    TiempoReapertura int NOT NULL DEFAULT 0,
    AbreBarreraManual int NOT NULL DEFAULT 0,
    TiempoCruce int NOT NULL DEFAULT 0,
    MostrarPruebas int NOT NULL DEFAULT 0,
    ActivarEsperarCruce int NOT NULL DEFAULT 0,
    AlmacenarPeticionBarera int NOT NULL DEFAULT 0,
    SincronizacionRED int NOT NULL DEFAULT 0,
    IPDisplay varchar(200) NOT NULL DEFAULT '',
    ambiente varchar(200) NOT NULL DEFAULT '',
    ambienteURL varchar(200) NOT NULL DEFAULT '',
    Telepeaje int NOT NULL DEFAULT 0,
    UsuarioTPV varchar(200) NOT NULL DEFAULT '',
    PasswordTPV varchar(200) NOT NULL DEFAULT '',
    EnviarAlarmaDisplay int NOT NULL DEFAULT 0,
    EnviarAlarmaReplicador int NOT NULL DEFAULT 0,
    EnviarAlarmaServidor int NOT NULL DEFAULT 0,
    EnviarAlarmaPLacas int NOT NULL DEFAULT 0,
    EnviarAlarmaImpresora int NOT NULL DEFAULT 0,
    EnviarTelepeaje int NOT NULL DEFAULT 0,
    ExclusivoTagValidoAbre int NOT NULL DEFAULT 0,
    ExclusivoTagValidoCierra int NOT NULL DEFAULT 0,
    ExclusivoTagInValidoAbre int NOT NULL DEFAULT 0,
    ExclusivoTagInValidoCierra int NOT NULL DEFAULT 0,
    ExclusivoMarquesinaActivo int NOT NULL DEFAULT 0,
    ExclusivoMarquesinaInActivo int NOT NULL DEFAULT 0,
    ExclusivoTagPanelValido int NOT NULL DEFAULT 0,
    ExclusivoTagPanelInValido int NOT NULL DEFAULT 0,
    ExclusivoTagPanelApagado int NOT NULL DEFAULT 0,
    RetardoPanel int NOT NULL DEFAULT 0,
    PosicionX int NOT NULL DEFAULT 0,
    PosicionY int NOT NULL DEFAULT 0,
    PosicionXExcentos int NOT NULL DEFAULT 0,
    PosicionYExcentos int NOT NULL DEFAULT 0,
    Sentido varchar(200) NOT NULL DEFAULT '',
    DesconexionDispositivos int NOT NULL DEFAULT 0,
    GuardarLogTarjeta int NOT NULL DEFAULT 0,
    GuardarLogCobro int NOT NULL DEFAULT 0,
    TomarFoto int NOT NULL DEFAULT 0
)
GO
CREATE TABLE Vehiculo (
    VehiculoID varchar(10) NOT NULL PRIMARY KEY,
    Vehiculo varchar(50) NOT NULL,
    Activo bit NOT NULL DEFAULT 1
)
GO
CREATE TABLE DetalleTipoPago (
    CasetaID int NOT NULL,
    TipoPagoID varchar(10) NOT NULL,
    VehiculoID varchar(10) NOT NULL
)
GO
CREATE TABLE Tarifa (
    CasetaID int NOT NULL,
    TramoID int NOT NULL,
    TipoPagoID varchar(10) NOT NULL,
    VehiculoID varchar(10) NOT NULL,
    Importe decimal(18,2) NOT NULL DEFAULT 0,
    ImporteEjeLigero decimal(18,2) NOT NULL DEFAULT 0,
    ImporteEjePesado decimal(18,2) NOT NULL DEFAULT 0,
    FechaInicio datetime NOT NULL,
    FechaFin datetime NOT NULL,
    Activo bit NOT NULL DEFAULT 0,
    FechaCarga datetime NULL,
    MEE bit NOT NULL DEFAULT 0,
    Enproceso bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE Dispositivo (
    DispositivoID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasetaID int NOT NULL,
    Dispositivo varchar(50) NOT NULL,
    SubMarca varchar(50) NOT NULL DEFAULT '',
    Marca varchar(50) NOT NULL DEFAULT '',
    Activo bit NOT NULL DEFAULT 0,
    IPInterna varchar(200) NOT NULL DEFAULT '',
    IPExterna varchar(200) NOT NULL DEFAULT '',
    TCP varchar(200) NOT NULL DEFAULT '',
    FTP varchar(200) NOT NULL DEFAULT '',
    SerialSuperior int NOT NULL DEFAULT 0,
    SerialInferior int NOT NULL DEFAULT 0,
    Velocidad int NOT NULL DEFAULT 0,
    BarreraPre int NOT NULL DEFAULT 0,
    BarreraPosAbre int NOT NULL DEFAULT 0,
    BarreraPosCierra int NOT NULL DEFAULT 0,
    SemaforoAlto int NOT NULL DEFAULT 0,
    SemaforoSigue int NOT NULL DEFAULT 0,
    MarquesinaCR int NOT NULL DEFAULT 0,
    MarquesinaIAV int NOT NULL DEFAULT 0,
    MarquesinaOperacion int NOT NULL DEFAULT 0,
    SonidoAlarma int NOT NULL DEFAULT 0,
    Retardo int NOT NULL DEFAULT 0,
    IP bit NOT NULL DEFAULT 0,
    ClaveID varchar(200) NOT NULL DEFAULT '',
    Password varchar(200) NOT NULL DEFAULT '',
    ComandoPrefijo varchar(50) NOT NULL DEFAULT '',
    ComandoAbre varchar(50) NOT NULL DEFAULT '',
    ComandoCierre varchar(50) NOT NULL DEFAULT '',
    Catalogo varchar(200) NOT NULL DEFAULT '',
    TCP2 varchar(50) NULL
)
GO
CREATE TABLE UsuarioTipo (
    UsuarioTipoID int NOT NULL PRIMARY KEY,
    Descripcion varchar(50) NOT NULL
)
GO
CREATE TABLE Usuario (
    UsuarioID int NOT NULL PRIMARY KEY,
    Nombre varchar(50) NOT NULL,
    ApellidoPaterno varchar(50) NOT NULL,
    ApellidoMaterno varchar(50) NOT NULL,
    Password int NOT NULL,
    UsuarioTipoID int NOT NULL,
    Activo varchar(10) NOT NULL DEFAULT 'Activo',
    Fecha datetime NULL,
    CasetaID int NOT NULL DEFAULT 0
)
GO
CREATE TABLE Municipio (
    MunicipioID varchar(10) NOT NULL PRIMARY KEY,
    Municipio varchar(100) NOT NULL,
    EstadoID varchar(10) NOT NULL
)
GO
CREATE TABLE Domicilio (
    DomicilioID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UsuarioID varchar(10) NOT NULL,
    Calle varchar(100) NULL,
    Exterior varchar(20) NULL,
    Interior varchar(20) NULL,
    Colonia varchar(100) NULL,
    EstadoID varchar(10) NULL,
    MunicipioID varchar(10) NULL,
    Telefono varchar(20) NULL,
    Email varchar(100) NULL,
    Placas varchar(20) NULL,
    Comprobante varchar(200) NULL,
    Identificacion varchar(200) NULL,
    Activo bit NULL
)
GO
-- frmTurno lee TurnoID, Turno, HoraInicio, HoraFin, Activo por posición.
CREATE TABLE Turno (
    TurnoID int NOT NULL,
    Turno varchar(50) NOT NULL,
    HoraInicio varchar(10) NOT NULL,
    HoraFin varchar(10) NOT NULL,
    Activo varchar(10) NOT NULL DEFAULT 'Activo',
    CasetaID int NOT NULL,
    PRIMARY KEY (CasetaID, TurnoID)
)
GO
-- frmModelo lee ConsecutivoID, TipoPagoID, Folio, Imprime, Barrera, Ticket, Titulacion por posición.
CREATE TABLE Tickets (
    ConsecutivoID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TipoPagoID varchar(10) NOT NULL,
    Folio bit NOT NULL DEFAULT 0,
    Imprime bit NOT NULL DEFAULT 0,
    Barrera bit NOT NULL DEFAULT 0,
    Ticket varchar(4000) NULL,
    Titulacion varchar(4000) NULL,
    TitulacionAlterna varchar(4000) NULL,
    SolicitarDatos bit NOT NULL DEFAULT 0,
    CasetaID int NOT NULL
)
GO
CREATE TABLE Excentos (
    ExcentoID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Dependencia varchar(100) NULL,
    Imagen varchar(200) NULL,
    EsActivo bit NULL,
    CasetaID int NOT NULL DEFAULT 0
)
GO
CREATE TABLE Folio (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Folio int NOT NULL DEFAULT 0,
    Secuencial int NOT NULL DEFAULT 0,
    OperacionID int NOT NULL,
    Sentido varchar(20) NOT NULL DEFAULT ''
)
GO

-- ===================== Movimientos y bitácoras de los carriles =====================
CREATE TABLE Aforo (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    CasetaID int NOT NULL DEFAULT 0,
    CarrilID int NOT NULL DEFAULT 0,
    VehiculoID varchar(10) NOT NULL DEFAULT '',
    Importe decimal(18,2) NOT NULL DEFAULT 0,
    Enviado bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE AforoTemporal (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    VehiculoID varchar(10) NOT NULL DEFAULT ''
)
GO
CREATE TABLE Operacion (
    RetiroID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FechaOperacion date NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    UsuarioID int NOT NULL DEFAULT 0,
    Importe decimal(18,2) NOT NULL DEFAULT 0
)
GO
CREATE TABLE DetalleTurno (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasetaID int NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    TurnoID int NOT NULL,
    UsuarioID int NOT NULL DEFAULT 0,
    FechaInicio datetime NOT NULL,
    FechaFin datetime NULL
)
GO
CREATE TABLE HistorialTurno (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasetaID int NOT NULL,
    TurnoID int NOT NULL,
    UsuarioID int NOT NULL DEFAULT 0,
    Fecha datetime NOT NULL
)
GO
CREATE TABLE DetalleAlarma (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha date NULL,
    Hora varchar(8) NULL,
    CarrilID int NOT NULL DEFAULT 0,
    AlarmaID int NOT NULL DEFAULT 0,
    Descripcion varchar(200) NULL
)
GO
CREATE TABLE DetalleTPV (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha date NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Importe decimal(18,2) NOT NULL DEFAULT 0,
    Respuesta varchar(200) NULL
)
GO
CREATE TABLE DetectadosTemporal (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Tag varchar(50) NULL
)
GO
CREATE TABLE DetectadosPREManual (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Tag varchar(50) NULL
)
GO
CREATE TABLE DetectadosPRE (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FechaDeteccionECT datetime2 NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Tag varchar(50) NULL
)
GO
CREATE TABLE DetectadosPRELog (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FechaDeteccionECT datetime2 NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Tag varchar(50) NULL
)
GO
CREATE TABLE DetectadosTelepeaje (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Tag varchar(50) NULL
)
GO
CREATE TABLE LecturasHistorial (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FechaProceso datetime NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Lectura varchar(100) NULL
)
GO
CREATE TABLE HistorialArchivos (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    Archivo varchar(200) NULL
)
GO
CREATE TABLE DetalleAccion (
    Consecutivo int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha datetime NOT NULL,
    UsuarioID int NOT NULL DEFAULT 0,
    Accion varchar(200) NULL
)
GO
CREATE TABLE [Log] (
    UsuarioID int NOT NULL,
    MenuID int NOT NULL,
    Observacion varchar(500) NULL,
    Fecha datetime NOT NULL,
    CarrilID int NOT NULL DEFAULT 0,
    Cuerpo varchar(10) NULL
)
GO

-- ===================== Procedimientos de CasetaMDI =====================
-- Listas: @flag = 1 todas las filas, 0 sólo las activas (para los combos).
CREATE PROCEDURE stp_list_casetas @filtro varchar(100), @flag int AS
SELECT CasetaID AS Id, Descripcion AS Nombre, CAST(EsActivo AS int) AS Estado FROM Caseta
WHERE (@flag = 1 OR EsActivo = 1) AND Descripcion LIKE '%' + @filtro + '%' ORDER BY CasetaID
GO
CREATE PROCEDURE stp_add_caseta @casetaID int, @nombre varchar(100), @estado int AS
INSERT INTO Caseta (CasetaID, Descripcion, EsActivo) VALUES (@casetaID, @nombre, @estado)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_caseta @nombre varchar(100), @estado int, @id int AS
UPDATE Caseta SET Descripcion = @nombre, EsActivo = @estado WHERE CasetaID = @id
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_list_tramos @filtro varchar(100) AS
SELECT TramoID AS Id, Descripcion AS Nombre FROM Tramo WHERE Descripcion LIKE '%' + @filtro + '%' ORDER BY TramoID
GO
CREATE PROCEDURE stp_add_tramo @tramoID int, @nombre varchar(100) AS
INSERT INTO Tramo (TramoID, Descripcion) VALUES (@tramoID, @nombre)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_tramo @nombre varchar(100), @id int AS
UPDATE Tramo SET Descripcion = @nombre WHERE TramoID = @id
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_list_tramo_caseta @filtro varchar(100) AS
SELECT CT.Consecutivo AS Id, CT.CasetaID AS CasetaId, CT.TramoID AS TramoId, C.Descripcion AS Caseta, T.Descripcion AS Tramo,
       CAST(CT.Activo AS int) AS Estado
FROM CasetaTramo CT INNER JOIN Caseta C ON C.CasetaID = CT.CasetaID INNER JOIN Tramo T ON T.TramoID = CT.TramoID
WHERE C.Descripcion LIKE '%' + @filtro + '%' OR T.Descripcion LIKE '%' + @filtro + '%' ORDER BY CT.Consecutivo
GO
CREATE PROCEDURE stp_list_tramos_not_in_caseta @casetaID int AS
SELECT TramoID AS Id, Descripcion AS Nombre FROM Tramo
WHERE TramoID NOT IN (SELECT TramoID FROM CasetaTramo WHERE CasetaID = @casetaID) ORDER BY TramoID
GO
CREATE PROCEDURE stp_add_tramo_caseta @caseta int, @tramo int, @estado int AS
INSERT INTO CasetaTramo (CasetaID, TramoID, Activo) VALUES (@caseta, @tramo, @estado)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_tramo_caseta @caseta int, @tramo int, @estado int, @id int AS
UPDATE CasetaTramo SET CasetaID = @caseta, TramoID = @tramo, Activo = @estado WHERE Consecutivo = @id
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_list_modo_operacion @filtro varchar(100), @flag int AS
SELECT OperacionID AS Id, Operacion AS Nombre, Impresiones, Tiempo, CAST(EsActivo AS int) AS Estado FROM ModoOperacion
WHERE (@flag = 1 OR EsActivo = 1) AND Operacion LIKE '%' + @filtro + '%' ORDER BY OperacionID
GO
CREATE PROCEDURE stp_add_modo_operacion @nombre varchar(50), @impresiones int, @tiempo int, @activo int AS
INSERT INTO ModoOperacion (Operacion, Impresiones, Tiempo, EsActivo) VALUES (@nombre, @impresiones, @tiempo, @activo)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_modo_operacion @nombre varchar(50), @impresiones int, @tiempo int, @activo int, @id int AS
UPDATE ModoOperacion SET Operacion = @nombre, Impresiones = @impresiones, Tiempo = @tiempo, EsActivo = @activo WHERE OperacionID = @id
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_list_detalle_operacion @filtro varchar(100), @casetaID int AS
SELECT D.Consecutivo AS Id, D.TipoPagoID AS TipoId, D.OperacionID AS OperacionId, T.Tipo AS Tipo, M.Operacion AS Operacion,
       CAST(D.Activo AS int) AS Estado
FROM ModoOperacionDetalle D INNER JOIN TipoPago T ON T.TipoPagoID = D.TipoPagoID AND T.CasetaID = D.CasetaID
INNER JOIN ModoOperacion M ON M.OperacionID = D.OperacionID
WHERE D.CasetaID = @casetaID AND (T.Tipo LIKE '%' + @filtro + '%' OR M.Operacion LIKE '%' + @filtro + '%') ORDER BY D.Consecutivo
GO
CREATE PROCEDURE stp_add_detalle_operacion @modo int, @tipoPagoID varchar(10), @activo int, @casetaID int AS
INSERT INTO ModoOperacionDetalle (CasetaID, TipoPagoID, OperacionID, Activo) VALUES (@casetaID, @tipoPagoID, @modo, @activo)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_detalle_operacion @casetaID int, @tipoPagoID varchar(10), @modo int, @activo int, @id int AS
UPDATE ModoOperacionDetalle SET CasetaID = @casetaID, TipoPagoID = @tipoPagoID, OperacionID = @modo, Activo = @activo WHERE Consecutivo = @id
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_list_pago_not_in_operacion @modo int, @casetaID int AS
SELECT TipoPagoID AS Id, Tipo AS Nombre FROM TipoPago
WHERE CasetaID = @casetaID AND TipoPagoID NOT IN (SELECT TipoPagoID FROM ModoOperacionDetalle WHERE OperacionID = @modo AND CasetaID = @casetaID)
ORDER BY TipoPagoID
GO
CREATE PROCEDURE stp_list_tipo_alarma @filtro varchar(100), @flag int AS
SELECT TipoAlarmaID AS Id, Descripcion AS Nombre FROM TipoAlarma WHERE Descripcion LIKE '%' + @filtro + '%' ORDER BY TipoAlarmaID
GO
CREATE PROCEDURE stp_add_tipo_alarma @nombre varchar(100) AS
INSERT INTO TipoAlarma (Descripcion) VALUES (@nombre)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_tipo_alarma @nombre varchar(100), @id int AS
UPDATE TipoAlarma SET Descripcion = @nombre WHERE TipoAlarmaID = @id
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_list_alarmas @filtro varchar(100), @flag int AS
SELECT A.AlarmaID AS Id, A.TipoAlarmaID AS IdTipo, T.Descripcion AS Tipo, A.Descripcion AS Descripcion
FROM Alarma A INNER JOIN TipoAlarma T ON T.TipoAlarmaID = A.TipoAlarmaID
WHERE A.Descripcion LIKE '%' + @filtro + '%' OR T.Descripcion LIKE '%' + @filtro + '%' ORDER BY A.AlarmaID
GO
CREATE PROCEDURE stp_add_detalle_alarma @tipo int, @nombre varchar(200) AS
INSERT INTO Alarma (TipoAlarmaID, Descripcion) VALUES (@tipo, @nombre)
SELECT @@ROWCOUNT AS affected_rows
GO
CREATE PROCEDURE stp_update_detalle_alarma @tipo int, @nombre varchar(200), @id int AS
UPDATE Alarma SET TipoAlarmaID = @tipo, Descripcion = @nombre WHERE AlarmaID = @id
SELECT @@ROWCOUNT AS affected_rows
GO

-- ===================== Otros procedimientos =====================
-- Fechas con aforo, para elegir el periodo a reenviar (frmReenvioTransacciones).
CREATE PROCEDURE spAforo_Fecha AS
SELECT DISTINCT Fecha FROM Aforo ORDER BY Fecha
GO
-- Mantenimiento (frmReset): quita las tarifas que quedaron a medio guardar (Enproceso = 1).
CREATE PROCEDURE spMantenimiento AS
DELETE FROM Tarifa WHERE Enproceso = 1
GO

-- ===================== Catálogos iniciales =====================
INSERT INTO UsuarioTipo (UsuarioTipoID, Descripcion) VALUES (1, 'ADMIN')
INSERT INTO UsuarioTipo (UsuarioTipoID, Descripcion) VALUES (2, 'CABO')
INSERT INTO UsuarioTipo (UsuarioTipoID, Descripcion) VALUES (3, 'Transito')
INSERT INTO UsuarioTipo (UsuarioTipoID, Descripcion) VALUES (4, 'Caja')
INSERT INTO UsuarioTipo (UsuarioTipoID, Descripcion) VALUES (5, 'Cajero')
GO
INSERT INTO SentidoCarril (SentidoID, Descripcion) VALUES (1, 'Ascendente')
INSERT INTO SentidoCarril (SentidoID, Descripcion) VALUES (2, 'Descendente')
GO
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T01A', 'Automóvil', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T01M', 'Motocicleta', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T02B', 'Autobús 2 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T02C', 'Camión 2 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T03B', 'Autobús 3 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T03C', 'Camión 3 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T04B', 'Autobús 4 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T04C', 'Camión 4 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T05C', 'Camión 5 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T06C', 'Camión 6 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T07C', 'Camión 7 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T08C', 'Camión 8 ejes', 1)
INSERT INTO Vehiculo (VehiculoID, Vehiculo, Activo) VALUES ('T09C', 'Camión 9 ejes', 1)
GO
-- Usuario para entrar al programa: UsuarioID 1, contraseña 1234.
INSERT INTO Usuario (UsuarioID, Nombre, ApellidoPaterno, ApellidoMaterno, Password, UsuarioTipoID, Activo, Fecha, CasetaID)
VALUES (1, 'ADMIN', 'ADMIN', 'ADMIN', 1234, 1, 'Activo', '2026-01-01 00:00:00', 0)
GO
