-- Registro de PELDARA: la tabla y el procedimiento Log_Insertar que llama Seguridad/Logger.cs.
-- La tabla se llama LogSistema porque la base Peaje_PELDARIA ya tiene su propia [Log]
-- (la bitácora de usuarios del programa de casetas).

CREATE TABLE LogSistema (
    IdLog      INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IdUsuario  INT NULL,
    TipoLog    SMALLINT NOT NULL,          -- Utilidades/TipoLog.cs: 0 ERROR, 1 INFO, 2 SEGURIDAD
    Evento     NVARCHAR(200) NOT NULL,
    Texto      NVARCHAR(MAX) NULL,
    StackTrace NVARCHAR(MAX) NULL,
    Fecha      DATETIME NOT NULL
)
GO

CREATE PROCEDURE Log_Insertar
    @IdUsuario  INT = NULL,
    @TipoLog    SMALLINT,
    @Evento     NVARCHAR(200),
    @Texto      NVARCHAR(MAX) = NULL,
    @StackTrace NVARCHAR(MAX) = NULL
AS
    INSERT INTO LogSistema (IdUsuario, TipoLog, Evento, Texto, StackTrace, Fecha)
    VALUES (@IdUsuario, @TipoLog, @Evento, @Texto, @StackTrace, GETDATE())
GO
