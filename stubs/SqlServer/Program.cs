// Stand-in de Microsoft SQL Server (la base Peaje_PELDARIA del programa VB de administración de
// casetas y la base de PELDARA), que estas máquinas no pueden ejecutar: escucha TDS en 127.0.0.1
// sin cifrado (PRELOGIN con ENCRYPT_NOT_SUP), acepta cualquier LOGIN7 y ejecuta lotes SQL y
// llamadas RPC a procedimientos almacenados sobre un archivo SQLite (Microsoft.Data.Sqlite),
// traduciendo el subconjunto de T-SQL que usa el producto.
//   dotnet SqlServer.dll [--port N] [--db archivo.db] [script.sql ...]
using System.Buffers.Binary;
using System.Net;
using System.Net.Sockets;
using System.Text;
using SqlServer;

int puerto = 1433;
string? ruta = null;
var scripts = new List<string>();
for (int i = 0; i < args.Length; i++)
{
    if (args[i] == "--port" && i + 1 < args.Length) puerto = int.Parse(args[++i]);
    else if (args[i] == "--db" && i + 1 < args.Length) ruta = args[++i];
    else scripts.Add(args[i]);
}
ruta ??= Path.Combine(Path.GetTempPath(), "sqlserver-stand-in.db");
var carpeta = Path.GetDirectoryName(Path.GetFullPath(ruta));
if (!string.IsNullOrEmpty(carpeta)) Directory.CreateDirectory(carpeta);
// Base nueva: un -wal/-shm que quedó de una base borrada no debe volver a aplicarse.
if (!File.Exists(ruta)) foreach (var resto in new[] { "-wal", "-shm", "-journal" }) File.Delete(ruta + resto);

Motor.Iniciar(ruta);
using (var s = new Sesion())
{
    foreach (var script in scripts)
    {
        if (!File.Exists(script)) { Console.Error.WriteLine($"no existe el script {script}"); continue; }
        s.Lote(File.ReadAllText(script), null, seguirEnError: true);
        Console.WriteLine($"script cargado: {script}");
    }
}

var escucha = new TcpListener(IPAddress.Loopback, puerto);
escucha.Start();
Console.WriteLine($"SQL Server (stand-in) escuchando en 127.0.0.1:{puerto}, base {ruta}");
while (true)
{
    var cliente = escucha.AcceptTcpClient();
    new Thread(() => Servidor.Atender(cliente)) { IsBackground = true }.Start();
}

static class Servidor
{
    public static void Atender(TcpClient cliente)
    {
        using var _ = cliente;
        cliente.NoDelay = true;
        var canal = new CanalTds(cliente.GetStream());
        using var s = new Sesion();
        try
        {
            while (true)
            {
                var m = canal.Leer();
                if (m == null) break;
                if ((m.Estado & 0x18) != 0) s.Reiniciar();
                switch (m.Tipo)
                {
                    case 0x12: canal.Enviar(4, PreLogin()); continue;
                    case 0x10: Login(m.Datos, s, canal); continue;
                    case 0x01: s.Lote(m.Datos); break;
                    case 0x03: s.Rpc(m.Datos); break;
                    case 0x0E: s.Transaccion(m.Datos); break;
                    case 0x06: s.Out.Done(Salida.DONE, Salida.ATENCION, 0, 0); break;
                    default:
                        s.Out.Error(50000, 16, $"Tipo de mensaje TDS 0x{m.Tipo:X2} no soportado por el stand-in.");
                        break;
                }
                canal.Enviar(4, s.Respuesta());
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
    }

    static byte[] PreLogin()
    {
        var opciones = new (byte tipo, byte[] datos)[]
        {
            (0, new byte[] { 16, 0, 0x03, 0xE8, 0, 0 }), // versión 16.0.1000
            (1, new byte[] { 2 }),                         // ENCRYPT_NOT_SUP
            (2, new byte[] { 0 }),
            (3, Array.Empty<byte>()),
            (4, new byte[] { 0 }),                         // sin MARS
        };
        var ms = new MemoryStream();
        int desplazamiento = opciones.Length * 5 + 1;
        foreach (var (tipo, datos) in opciones)
        {
            ms.WriteByte(tipo);
            ms.WriteByte((byte)(desplazamiento >> 8)); ms.WriteByte((byte)desplazamiento);
            ms.WriteByte((byte)(datos.Length >> 8)); ms.WriteByte((byte)datos.Length);
            desplazamiento += datos.Length;
        }
        ms.WriteByte(0xFF);
        foreach (var (_, datos) in opciones) ms.Write(datos);
        return ms.ToArray();
    }

    static void Login(byte[] d, Sesion s, CanalTds canal)
    {
        uint version = BinaryPrimitives.ReadUInt32LittleEndian(d.AsSpan(4));
        int paquete = (int)BinaryPrimitives.ReadUInt32LittleEndian(d.AsSpan(8));
        int ibBase = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(68)), cchBase = BinaryPrimitives.ReadUInt16LittleEndian(d.AsSpan(70));
        var basedatos = cchBase > 0 ? Encoding.Unicode.GetString(d, ibBase, cchBase * 2) : "master";
        if (version > 0x74000004 || version < 0x72000000) version = 0x74000004;
        if (paquete < 512 || paquete > 32767) paquete = 4096;
        var o = new Salida();
        o.EnvCambio(1, Salida.BV(basedatos), Salida.BV("master"));
        o.Error(5701, 0, $"Changed database context to '{basedatos}'.", info: true);
        o.EnvCambio(7, Salida.BB(Salida.Intercalacion), new byte[] { 0 });
        o.EnvCambio(2, Salida.BV("us_english"), Salida.BV(""));
        o.LoginAck(version);
        o.EnvCambio(4, Salida.BV(paquete.ToString()), Salida.BV("4096"));
        o.Done(Salida.DONE, 0, 0, 0);
        canal.Enviar(4, o.Terminar());
        canal.TamPaquete = paquete;
    }
}
