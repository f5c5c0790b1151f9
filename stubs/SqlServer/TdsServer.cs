// Stand-in for SQL Server (not the real server): speaks the part of TDS 7.4 that Mono's
// System.Data.SqlClient uses (PRELOGIN, LOGIN7, SQL batches, sp_executesql RPCs and transaction
// requests) on a loopback port, and hands the SQL on to SQLite through Ejecutor.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SqlServerStandIn
{
    public class TdsServer
    {
        private readonly TcpListener listener;
        private readonly string carpeta;

        public TdsServer(int puerto, string carpeta)
        {
            this.carpeta = Path.GetFullPath(carpeta);
            Directory.CreateDirectory(this.carpeta);
            Ejecutor.AbrirBase(this.carpeta, "master", true).Dispose();
            listener = new TcpListener(IPAddress.Loopback, puerto);
        }

        public int Port
        {
            get { return ((IPEndPoint)listener.LocalEndpoint).Port; }
        }

        public void Start()
        {
            listener.Start();
            var hilo = new Thread(Aceptar) { IsBackground = true };
            hilo.Start();
        }

        private void Aceptar()
        {
            while (true)
            {
                TcpClient cliente;
                try
                {
                    cliente = listener.AcceptTcpClient();
                }
                catch (Exception)
                {
                    return;
                }
                var sesion = new Sesion(cliente, carpeta);
                new Thread(sesion.Atender) { IsBackground = true }.Start();
            }
        }
    }

    /// <summary>One client connection: reads TDS messages and answers them.</summary>
    internal class Sesion
    {
        private const byte Tabular = 0x04;
        private readonly TcpClient cliente;
        private readonly Stream red;
        private readonly string carpeta;
        private Ejecutor ejecutor;
        private long transaccion;

        public Sesion(TcpClient cliente, string carpeta)
        {
            this.cliente = cliente;
            this.carpeta = carpeta;
            red = cliente.GetStream();
        }

        public void Atender()
        {
            try
            {
                byte tipo;
                byte[] mensaje;
                while (Leer(out tipo, out mensaje))
                {
                    switch (tipo)
                    {
                        case 0x12: Enviar(Prelogin()); break;
                        case 0x10: if (!Login(mensaje)) return; break;
                        case 0x01: Enviar(Lote(mensaje)); break;
                        case 0x03: Enviar(Rpc(mensaje)); break;
                        case 0x0E: Enviar(Transaccion(mensaje)); break;
                        // An attention request is acknowledged at once. The previous request in
                        // this session has already finished by then, so nothing is cancelled,
                        // whereas SQL Server stops the request that is running.
                        case 0x06: Enviar(new Tokens().Done(0x20, 0, 0xFD).Bytes()); break;
                        default: return;
                    }
                }
            }
            catch (Exception)
            {
                // A connection that breaks ends its own session only.
            }
            finally
            {
                if (ejecutor != null)
                    ejecutor.Dispose();
                cliente.Close();
            }
        }

        private bool Leer(out byte tipo, out byte[] mensaje)
        {
            var datos = new MemoryStream();
            tipo = 0;
            mensaje = null;
            var encabezado = new byte[8];
            while (true)
            {
                if (!LeerTodo(encabezado, 8))
                    return false;
                tipo = encabezado[0];
                int largo = (encabezado[2] << 8) | encabezado[3];
                var cuerpo = new byte[largo - 8];
                if (!LeerTodo(cuerpo, cuerpo.Length))
                    return false;
                datos.Write(cuerpo, 0, cuerpo.Length);
                if ((encabezado[1] & 0x01) != 0)
                    break;
            }
            mensaje = datos.ToArray();
            return true;
        }

        private bool LeerTodo(byte[] buffer, int cuenta)
        {
            int leidos = 0;
            while (leidos < cuenta)
            {
                int n = red.Read(buffer, leidos, cuenta - leidos);
                if (n <= 0)
                    return false;
                leidos += n;
            }
            return true;
        }

        private void Enviar(byte[] datos)
        {
            // Every reply is cut into packets of 4096 bytes, header included, whatever packet size
            // the client asked for at login; SQL Server uses the size that the client requested.
            const int maximo = 4096 - 8;
            int posicion = 0;
            byte paquete = 1;
            do
            {
                int n = Math.Min(maximo, datos.Length - posicion);
                bool ultimo = posicion + n >= datos.Length;
                var encabezado = new byte[] { Tabular, (byte)(ultimo ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0, paquete++, 0 };
                red.Write(encabezado, 0, 8);
                red.Write(datos, posicion, n);
                posicion += n;
            } while (posicion < datos.Length);
            red.Flush();
        }

        private static byte[] Prelogin()
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID (empty), MARS (off).
            return new byte[]
            {
                0x00, 0, 26, 0, 6,
                0x01, 0, 32, 0, 1,
                0x02, 0, 33, 0, 1,
                0x03, 0, 34, 0, 0,
                0x04, 0, 34, 0, 1,
                0xFF,
                12, 0, 0x07, 0xD0, 0, 0,
                0x02,
                0x00,
                0x00
            };
        }

        /// <summary>
        /// Only the database name is taken from the login record. User name and password are never
        /// read, so any credentials are accepted, whereas SQL Server rejects a login whose
        /// credentials fail.
        /// </summary>
        private bool Login(byte[] m)
        {
            int inicio = BitConverter.ToUInt16(m, 68);
            int caracteres = BitConverter.ToUInt16(m, 70);
            string baseDatos = Encoding.Unicode.GetString(m, inicio, caracteres * 2);
            if (baseDatos.Length == 0)
                baseDatos = "master";
            var t = new Tokens();
            try
            {
                ejecutor = new Ejecutor(carpeta, baseDatos);
            }
            catch (Exception)
            {
                t.Error(4060, "Cannot open database \"" + baseDatos + "\" requested by the login. The login failed.");
                t.Done(0x02, 0, 0xFD);
                Enviar(t.Bytes());
                return false;
            }
            t.EnvChange(1, baseDatos, "master");
            t.EnvChangeBytes(7, Tokens.Intercalacion, new byte[0]);
            t.EnvChange(4, "4096", "4096");
            t.LoginAck();
            t.Done(0, 0, 0xFD);
            Enviar(t.Bytes());
            return true;
        }

        private static int SaltarEncabezados(byte[] m)
        {
            return BitConverter.ToInt32(m, 0);
        }

        private byte[] Lote(byte[] m)
        {
            int inicio = SaltarEncabezados(m);
            string sql = Encoding.Unicode.GetString(m, inicio, m.Length - inicio);
            return Responder(sql, new Dictionary<string, object>(), false);
        }

        /// <summary>
        /// The procedure named in the request is skipped unread, so every RPC is handled as
        /// sp_executesql. The first value is the SQL and the second, the parameter declaration, is
        /// ignored. SQL Server runs whichever procedure is named and checks values against the
        /// declared types.
        /// </summary>
        private byte[] Rpc(byte[] m)
        {
            var lector = new Lector(m, SaltarEncabezados(m));
            int nombre = lector.UShort();
            if (nombre == 0xFFFF)
                lector.UShort();
            else
                lector.Saltar(nombre * 2);
            lector.UShort();
            var valores = new List<KeyValuePair<string, object>>();
            while (!lector.Fin)
            {
                string parametro = lector.BVarchar();
                lector.Byte();
                valores.Add(new KeyValuePair<string, object>(parametro, lector.Valor()));
            }
            var parametros = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            for (int i = 2; i < valores.Count; i++)
                parametros[valores[i].Key.TrimStart('@')] = valores[i].Value;
            return Responder((string)valores[0].Value, parametros, true);
        }

        private byte[] Responder(string sql, Dictionary<string, object> parametros, bool rpc)
        {
            var t = new Tokens();
            ushort hecho = rpc ? (ushort)0xFF : (ushort)0xFD;
            try
            {
                var resultados = ejecutor.Ejecutar(sql, parametros);
                for (int i = 0; i < resultados.Count; i++)
                {
                    var r = resultados[i];
                    if (r.Columnas != null)
                        t.Resultado(r);
                    bool mas = rpc || i < resultados.Count - 1;
                    t.Done((ushort)((mas ? 0x01 : 0) | (r.Filas >= 0 ? 0x10 : 0)), 0, hecho, Math.Max(r.Filas, 0));
                }
                if (resultados.Count == 0 && !rpc)
                    t.Done(0, 0, hecho);
                if (rpc)
                {
                    t.ReturnStatus(0);
                    t.Done(0, 0, 0xFE);
                }
            }
            catch (Exception ex)
            {
                // Every failure is reported as error 50000 with severity 16 and the message of the
                // exception, instead of the specific error number that SQL Server would give.
                t.Error(50000, ex.Message);
                t.Done(0x02, 0, rpc ? (ushort)0xFE : hecho);
            }
            return t.Bytes();
        }

        private byte[] Transaccion(byte[] m)
        {
            int solicitud = BitConverter.ToUInt16(m, SaltarEncabezados(m));
            var t = new Tokens();
            var anterior = BitConverter.GetBytes(transaccion);
            // Only begin, commit and rollback requests act. Any other request type gets just a
            // DONE token, whereas SQL Server also acts on further requests such as savepoints.
            switch (solicitud)
            {
                case 5:
                    ejecutor.Comenzar();
                    transaccion++;
                    t.EnvChangeBytes(8, BitConverter.GetBytes(transaccion), new byte[0]);
                    break;
                case 7:
                    ejecutor.Confirmar();
                    t.EnvChangeBytes(9, new byte[0], anterior);
                    break;
                case 8:
                    ejecutor.Revertir();
                    t.EnvChangeBytes(10, new byte[0], anterior);
                    break;
            }
            t.Done(0, 0, 0xFD);
            return t.Bytes();
        }
    }

    /// <summary>Reads the values of an RPC request.</summary>
    internal class Lector
    {
        private readonly byte[] m;
        private int p;

        public Lector(byte[] m, int p)
        {
            this.m = m;
            this.p = p;
        }

        public bool Fin { get { return p >= m.Length; } }
        public int Byte() { return m[p++]; }
        public int UShort() { p += 2; return BitConverter.ToUInt16(m, p - 2); }
        public void Saltar(int n) { p += n; }

        public string BVarchar()
        {
            int n = Byte();
            p += n * 2;
            return Encoding.Unicode.GetString(m, p - n * 2, n * 2);
        }

        private byte[] Tomar(int n)
        {
            var b = new byte[n];
            Array.Copy(m, p, b, 0, n);
            p += n;
            return b;
        }

        public object Valor()
        {
            int tipo = Byte();
            switch (tipo)
            {
                case 0x26: // INTN
                case 0x68: // BITN
                case 0x6D: // FLTN
                    {
                        Byte();
                        int n = Byte();
                        if (n == 0)
                            return null;
                        var b = Tomar(n);
                        if (tipo == 0x6D)
                            return n == 4 ? BitConverter.ToSingle(b, 0) : BitConverter.ToDouble(b, 0);
                        switch (n)
                        {
                            case 1: return (long)b[0];
                            case 2: return (long)BitConverter.ToInt16(b, 0);
                            case 4: return (long)BitConverter.ToInt32(b, 0);
                            default: return BitConverter.ToInt64(b, 0);
                        }
                    }
                case 0xE7: // NVARCHAR
                case 0xEF: // NCHAR
                case 0xA7: // VARCHAR
                case 0xAF: // CHAR
                    {
                        int maximo = UShort();
                        Saltar(5);
                        var b = maximo == 0xFFFF ? Plp() : Corto();
                        if (b == null)
                            return null;
                        // One fixed code page decodes every VARCHAR and CHAR value, and the
                        // collation bytes skipped above are ignored; SQL Server uses the code page
                        // of the parameter's collation.
                        return tipo == 0xE7 || tipo == 0xEF ? Encoding.Unicode.GetString(b) : Encoding.GetEncoding(28591).GetString(b);
                    }
                // A parameter of any other type, such as datetime or decimal, throws here. Rpc
                // calls this outside Responder's try, so Atender ends the whole connection,
                // whereas SQL Server accepts such parameters.
                default:
                    throw new NotSupportedException("Tipo de parámetro no soportado: 0x" + tipo.ToString("X2"));
            }
        }

        private byte[] Corto()
        {
            int n = UShort();
            return n == 0xFFFF ? null : Tomar(n);
        }

        private byte[] Plp()
        {
            long total = BitConverter.ToInt64(m, p);
            p += 8;
            if (total == -1)
                return null;
            var datos = new MemoryStream();
            while (true)
            {
                int n = BitConverter.ToInt32(m, p);
                p += 4;
                if (n == 0)
                    break;
                datos.Write(m, p, n);
                p += n;
            }
            return datos.ToArray();
        }
    }

    /// <summary>Writes the tokens of a tabular response.</summary>
    internal class Tokens
    {
        public static readonly byte[] Intercalacion = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
        private readonly MemoryStream datos = new MemoryStream();
        private readonly BinaryWriter w;

        public Tokens()
        {
            w = new BinaryWriter(datos, Encoding.Unicode);
        }

        public byte[] Bytes()
        {
            w.Flush();
            return datos.ToArray();
        }

        private static byte[] BVarchar(string s)
        {
            var b = new byte[1 + s.Length * 2];
            b[0] = (byte)s.Length;
            Encoding.Unicode.GetBytes(s, 0, s.Length, b, 1);
            return b;
        }

        public void EnvChange(byte tipo, string nuevo, string anterior)
        {
            var n = BVarchar(nuevo);
            var a = BVarchar(anterior);
            w.Write((byte)0xE3);
            w.Write((ushort)(1 + n.Length + a.Length));
            w.Write(tipo);
            w.Write(n);
            w.Write(a);
        }

        public void EnvChangeBytes(byte tipo, byte[] nuevo, byte[] anterior)
        {
            w.Write((byte)0xE3);
            w.Write((ushort)(3 + nuevo.Length + anterior.Length));
            w.Write(tipo);
            w.Write((byte)nuevo.Length);
            w.Write(nuevo);
            w.Write((byte)anterior.Length);
            w.Write(anterior);
        }

        public void LoginAck()
        {
            var nombre = BVarchar("SQL Server stand-in");
            w.Write((byte)0xAD);
            w.Write((ushort)(1 + 4 + nombre.Length + 4));
            w.Write((byte)1);
            w.Write(new byte[] { 0x74, 0x00, 0x00, 0x04 });
            w.Write(nombre);
            w.Write(new byte[] { 12, 0, 0x07, 0xD0 });
        }

        public Tokens Done(ushort estado, ushort comando, ushort token, long filas = 0)
        {
            w.Write((byte)token);
            w.Write(estado);
            w.Write(comando);
            w.Write(filas);
            return this;
        }

        public void ReturnStatus(int valor)
        {
            w.Write((byte)0x79);
            w.Write(valor);
        }

        public void Error(int numero, string mensaje)
        {
            var servidor = BVarchar("standin");
            int largo = 4 + 1 + 1 + 2 + mensaje.Length * 2 + servidor.Length + 1 + 4;
            w.Write((byte)0xAA);
            w.Write((ushort)largo);
            w.Write(numero);
            w.Write((byte)1);
            w.Write((byte)16);
            w.Write((ushort)mensaje.Length);
            w.Write(Encoding.Unicode.GetBytes(mensaje));
            w.Write(servidor);
            w.Write((byte)0);
            w.Write(1);
        }

        public void Resultado(Resultado r)
        {
            w.Write((byte)0x81);
            w.Write((ushort)r.Columnas.Length);
            for (int i = 0; i < r.Columnas.Length; i++)
            {
                w.Write(0u);
                w.Write((ushort)0x0009);
                switch (r.Tipos[i])
                {
                    case TipoColumna.Entero: w.Write((byte)0x26); w.Write((byte)4); break;
                    case TipoColumna.EnteroLargo: w.Write((byte)0x26); w.Write((byte)8); break;
                    case TipoColumna.Real: w.Write((byte)0x6D); w.Write((byte)8); break;
                    default: w.Write((byte)0xE7); w.Write((ushort)0xFFFF); w.Write(Intercalacion); break;
                }
                w.Write(BVarchar(r.Columnas[i]));
            }
            foreach (var fila in r.Datos)
            {
                w.Write((byte)0xD1);
                for (int i = 0; i < fila.Length; i++)
                    Valor(r.Tipos[i], fila[i]);
            }
        }

        private void Valor(TipoColumna tipo, object valor)
        {
            if (tipo == TipoColumna.Texto)
            {
                // nvarchar(max): PLP, one chunk.
                if (valor == null)
                {
                    w.Write(ulong.MaxValue);
                    return;
                }
                var b = Encoding.Unicode.GetBytes(Convert.ToString(valor, System.Globalization.CultureInfo.InvariantCulture));
                w.Write((long)b.Length);
                if (b.Length > 0)
                {
                    w.Write(b.Length);
                    w.Write(b);
                }
                w.Write(0);
                return;
            }
            if (valor == null)
            {
                w.Write((byte)0);
                return;
            }
            switch (tipo)
            {
                case TipoColumna.Entero: w.Write((byte)4); w.Write(Convert.ToInt32(valor)); break;
                case TipoColumna.EnteroLargo: w.Write((byte)8); w.Write(Convert.ToInt64(valor)); break;
                default: w.Write((byte)8); w.Write(Convert.ToDouble(valor)); break;
            }
        }
    }
}
