-- Tabla y procedimientos propios del ejemplo de PELDARA (002_PELDARA/ejemplo/Program.cs),
-- que también usan las pruebas de tests/Csharp/PELDARA. Va después de DataBase/Log.sql.

CREATE TABLE EjemploNota (
    IdNota  INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Codigo  UNIQUEIDENTIFIER NOT NULL,
    Titulo  NVARCHAR(100) NOT NULL,
    Importe DECIMAL(10,2) NULL,
    Fecha   DATETIME NOT NULL
)
GO

-- Conexion.Execute: una nota nueva (Importe puede ir NULL)
CREATE PROCEDURE EjemploNota_Insertar
    @Codigo  UNIQUEIDENTIFIER,
    @Titulo  NVARCHAR(100),
    @Importe DECIMAL(10,2) = NULL
AS
    INSERT INTO EjemploNota (Codigo, Titulo, Importe, Fecha) VALUES (@Codigo, @Titulo, @Importe, GETDATE())
GO

-- Conexion.DataSet / DataTable: las notas de un código
CREATE PROCEDURE EjemploNota_Listar
    @Codigo UNIQUEIDENTIFIER
AS
    SELECT IdNota, Codigo, Titulo, Importe, Fecha FROM EjemploNota WHERE Codigo = @Codigo ORDER BY IdNota
GO

-- Conexion.Scalar: cuántas notas tiene un código
CREATE PROCEDURE EjemploNota_Contar
    @Codigo UNIQUEIDENTIFIER
AS
    SELECT COUNT(*) FROM EjemploNota WHERE Codigo = @Codigo
GO

-- Sin conjunto de resultados: borra las notas de un código
CREATE PROCEDURE EjemploNota_Borrar
    @Codigo UNIQUEIDENTIFIER
AS
    DELETE FROM EjemploNota WHERE Codigo = @Codigo
GO

-- Datos.ObtenerDT: dos tablas que se reconocen por su columna TBN
CREATE PROCEDURE EjemploNota_Resumen
    @Codigo UNIQUEIDENTIFIER
AS
    SELECT 'Notas' AS TBN, IdNota, Titulo, Importe FROM EjemploNota WHERE Codigo = @Codigo ORDER BY IdNota
    SELECT 'Totales' AS TBN, COUNT(*) AS Cantidad, IsNull(SUM(Importe), 0) AS Total FROM EjemploNota WHERE Codigo = @Codigo
GO

-- Lo que Logger escribió en LogSistema para un evento (DataBase/Log.sql)
CREATE PROCEDURE EjemploLog_Listar
    @Evento NVARCHAR(200)
AS
    SELECT IdLog, IdUsuario, TipoLog, Evento, Texto, StackTrace, Fecha FROM LogSistema WHERE Evento = @Evento ORDER BY IdLog
GO
