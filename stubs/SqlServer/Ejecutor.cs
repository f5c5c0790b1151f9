// Stand-in for SQL Server (not the real server): runs the T-SQL that the project sends on SQLite
// (Mono.Data.Sqlite), one SQLite file per database, translating the few T-SQL forms that SQLite
// lacks: CREATE DATABASE, identity(1,1), isnull, dbo., IF NOT EXISTS (SYSOBJECTS/SYSCOLUMNS)
// ALTER TABLE ADD, CREATE PROCEDURE ... AS RETURN <expression> and DECLARE/EXEC @return_value.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace SqlServerStandIn
{
    internal enum TipoColumna { Entero, EnteroLargo, Real, Texto }

    internal class Resultado
    {
        public string[] Columnas;
        public TipoColumna[] Tipos;
        public List<object[]> Datos = new List<object[]>();
        public long Filas = -1;
    }

    internal class Ejecutor : IDisposable
    {
        private const RegexOptions Opciones = RegexOptions.IgnoreCase | RegexOptions.Singleline;
        private static readonly Regex CrearBase = new Regex(@"^CREATE\s+DATABASE\s+\[?(\w+)\]?\s*;?\s*$", Opciones);
        private static readonly Regex SiNoExiste = new Regex(
            @"^IF\s+NOT\s+EXISTS\s*\(\s*SELECT\s.*?\bSYSOBJECTS\b.*?\bSYSCOLUMNS\b.*?\.\s*NAME\s*=\s*'([^']*)'\s+AND\s+\w+\.\s*NAME\s*=\s*'([^']*)'\s*\)\s*ALTER\s+TABLE\s+([\w\[\]\.]+)\s+ADD\s+(.*?)\s*;?\s*$", Opciones);
        private static readonly Regex CrearProcedimiento = new Regex(
            @"^CREATE\s+PROC(?:EDURE)?\s+(?:\[?dbo\]?\.)?\[?(\w+)\]?\s*(.*?)\s+AS\s+RETURN\s*(.+?)\s*;?\s*$", Opciones);
        private static readonly Regex EjecutarProcedimiento = new Regex(
            @"^DECLARE\s+@return_value\s+int\s+EXEC\s+@return_value\s*=\s*(?:\[?dbo\]?\.)?\[?(\w+)\]?\s*(.*?)\s*SELECT\s+'Return Value'\s*=\s*@return_value\s*;?\s*$", Opciones);
        private static readonly Regex Identidad = new Regex(@"\bidentity\s*\(\s*\d+\s*,\s*\d+\s*\)", Opciones);
        private static readonly Regex IsNull = new Regex(@"\bisnull\s*\(", Opciones);
        private static readonly Regex Dbo = new Regex(@"(\[dbo\]|\bdbo)\s*\.\s*", Opciones);
        private static readonly Regex Parametro = new Regex(@"@(\w+)", Opciones);

        private readonly string carpeta;
        private readonly SqliteConnection db;

        public Ejecutor(string carpeta, string baseDatos)
        {
            this.carpeta = carpeta;
            db = AbrirBase(carpeta, baseDatos, false);
        }

        public static string Archivo(string carpeta, string baseDatos)
        {
            return Path.Combine(carpeta, baseDatos.ToLowerInvariant() + ".db");
        }

        public static SqliteConnection AbrirBase(string carpeta, string baseDatos, bool crear)
        {
            string archivo = Archivo(carpeta, baseDatos);
            if (!crear && !File.Exists(archivo))
                throw new InvalidOperationException("No existe la base " + baseDatos);
            var conexion = new SqliteConnection("Data Source=" + archivo);
            conexion.Open();
            using (var cmd = conexion.CreateCommand())
            {
                // busy_timeout makes a statement blocked by another connection's lock fail after
                // 10 seconds, whereas SQL Server's default lock timeout waits without limit.
                cmd.CommandText = "PRAGMA foreign_keys = ON; PRAGMA busy_timeout = 10000;";
                cmd.ExecuteNonQuery();
            }
            return conexion;
        }

        public void Dispose()
        {
            db.Dispose();
        }

        public void Comenzar() { NoConsulta("BEGIN"); }
        public void Confirmar() { NoConsulta("COMMIT"); }
        public void Revertir() { NoConsulta("ROLLBACK"); }

        private void NoConsulta(string sql)
        {
            using (var cmd = new SqliteCommand(sql, db))
                cmd.ExecuteNonQuery();
        }

        public List<Resultado> Ejecutar(string sql, Dictionary<string, object> parametros)
        {
            sql = sql.Trim();
            var resultados = new List<Resultado>();
            Match m;
            if ((m = CrearBase.Match(sql)).Success)
            {
                string archivo = Archivo(carpeta, m.Groups[1].Value);
                if (File.Exists(archivo))
                    throw new InvalidOperationException("Database '" + m.Groups[1].Value + "' already exists. Choose a different database name.");
                AbrirBase(carpeta, m.Groups[1].Value, true).Dispose();
                return resultados;
            }
            if ((m = SiNoExiste.Match(sql)).Success)
            {
                if (!ExisteColumna(m.Groups[1].Value, m.Groups[2].Value))
                    foreach (var columna in Dividir(m.Groups[4].Value, ','))
                        NoConsulta("ALTER TABLE " + Dbo.Replace(m.Groups[3].Value, "") + " ADD COLUMN " + columna);
                return resultados;
            }
            if ((m = CrearProcedimiento.Match(sql)).Success)
            {
                NoConsulta("CREATE TABLE IF NOT EXISTS __procedimientos (nombre TEXT PRIMARY KEY COLLATE NOCASE, parametros TEXT, cuerpo TEXT)");
                using (var cmd = new SqliteCommand("INSERT INTO __procedimientos VALUES (@n, @p, @c)", db))
                {
                    cmd.Parameters.AddWithValue("@n", m.Groups[1].Value);
                    cmd.Parameters.AddWithValue("@p", m.Groups[2].Value.Trim().Trim('(', ')'));
                    cmd.Parameters.AddWithValue("@c", Traducir(m.Groups[3].Value));
                    cmd.ExecuteNonQuery();
                }
                return resultados;
            }
            if ((m = EjecutarProcedimiento.Match(sql)).Success)
            {
                resultados.Add(Procedimiento(m.Groups[1].Value, m.Groups[2].Value));
                return resultados;
            }
            // The batch is split at semicolons, and each statement runs on its own and gets its
            // own result. SQL Server compiles the whole batch first, so there a syntax error in a
            // later statement keeps the earlier ones from running.
            foreach (var sentencia in Dividir(Traducir(sql), ';'))
                resultados.Add(Sentencia(sentencia, parametros));
            return resultados;
        }

        private static string Traducir(string sql)
        {
            // With identity(...) removed, SQLite fills in the column's values only when it is
            // declared INTEGER PRIMARY KEY. SQL Server generates identity values for any integer
            // column marked that way.
            sql = Identidad.Replace(sql, "");
            sql = IsNull.Replace(sql, "ifnull(");
            return Dbo.Replace(sql, "");
        }

        private bool ExisteColumna(string tabla, string columna)
        {
            using (var cmd = new SqliteCommand("SELECT name FROM pragma_table_info(@t)", db))
            {
                cmd.Parameters.AddWithValue("@t", tabla);
                using (var r = cmd.ExecuteReader())
                    while (r.Read())
                        if (string.Equals(r.GetString(0), columna, StringComparison.OrdinalIgnoreCase))
                            return true;
            }
            return false;
        }

        private Resultado Procedimiento(string nombre, string argumentos)
        {
            string declaracion, cuerpo;
            using (var cmd = new SqliteCommand("SELECT parametros, cuerpo FROM __procedimientos WHERE nombre = @n", db))
            {
                cmd.Parameters.AddWithValue("@n", nombre);
                SqliteDataReader r = null;
                try
                {
                    r = cmd.ExecuteReader();
                }
                catch (SqliteException)
                {
                    // No procedure was ever created: __procedimientos does not exist yet.
                }
                using (r)
                {
                    if (r == null || !r.Read())
                        throw new InvalidOperationException("Could not find stored procedure '" + nombre + "'.");
                    declaracion = r.GetString(0);
                    cuerpo = r.GetString(1);
                }
            }
            var nombres = new List<string>();
            foreach (var d in Dividir(declaracion, ','))
                nombres.Add(d.Trim().Split(' ', '\t')[0].TrimStart('@'));
            var valores = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            var lista = Dividir(argumentos, ',');
            for (int i = 0; i < lista.Count; i++)
            {
                string argumento = lista[i].Trim();
                string destino = i < nombres.Count ? nombres[i] : null;
                var asignado = Regex.Match(argumento, @"^@(\w+)\s*=\s*(.*)$", Opciones);
                if (asignado.Success)
                {
                    destino = asignado.Groups[1].Value;
                    argumento = asignado.Groups[2].Value.Trim();
                }
                valores[destino] = Literal(argumento);
            }
            // Every declared parameter must be given here, and a default written in the
            // declaration is never used. SQL Server lets a call leave out parameters that have
            // defaults.
            foreach (var n in nombres)
                if (!valores.ContainsKey(n))
                    throw new InvalidOperationException("Procedure or function '" + nombre + "' expects parameter '@" + n + "', which was not supplied.");
            var evaluado = Sentencia("SELECT (" + cuerpo + ")", valores);
            object valor = evaluado.Datos.Count > 0 ? evaluado.Datos[0][0] : null;
            var r2 = new Resultado
            {
                Columnas = new[] { "Return Value" },
                Tipos = new[] { TipoColumna.Entero },
                Filas = 1
            };
            r2.Datos.Add(new object[] { valor == null ? 0L : Convert.ToInt64(valor, CultureInfo.InvariantCulture) });
            return r2;
        }

        private static object Literal(string texto)
        {
            if (texto.Equals("NULL", StringComparison.OrdinalIgnoreCase))
                return null;
            if (texto.StartsWith("N'", StringComparison.OrdinalIgnoreCase))
                texto = texto.Substring(1);
            if (texto.StartsWith("'") && texto.EndsWith("'") && texto.Length >= 2)
                return texto.Substring(1, texto.Length - 2).Replace("''", "'");
            long entero;
            if (long.TryParse(texto, NumberStyles.Integer, CultureInfo.InvariantCulture, out entero))
                return entero;
            return double.Parse(texto, CultureInfo.InvariantCulture);
        }

        private Resultado Sentencia(string sql, Dictionary<string, object> parametros)
        {
            var resultado = new Resultado();
            using (var cmd = new SqliteCommand(sql, db))
            {
                var agregados = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                foreach (Match p in Parametro.Matches(sql))
                {
                    object valor;
                    if (parametros.TryGetValue(p.Groups[1].Value, out valor) && agregados.Add(p.Groups[1].Value))
                            cmd.Parameters.AddWithValue("@" + p.Groups[1].Value, valor ?? DBNull.Value);
                }
                string primera = Regex.Match(sql, @"^\W*(\w+)").Groups[1].Value.ToUpperInvariant();
                if (primera != "SELECT" && primera != "WITH" && primera != "PRAGMA" && primera != "VALUES")
                {
                    resultado.Filas = cmd.ExecuteNonQuery();
                    return resultado;
                }
                using (var r = cmd.ExecuteReader())
                {
                    int n = r.FieldCount;
                    resultado.Columnas = new string[n];
                    resultado.Tipos = new TipoColumna[n];
                    var declarados = new string[n];
                    for (int i = 0; i < n; i++)
                    {
                        resultado.Columnas[i] = r.GetName(i);
                        declarados[i] = (r.GetDataTypeName(i) ?? "").ToUpperInvariant();
                    }
                    while (r.Read())
                    {
                        var fila = new object[n];
                        for (int i = 0; i < n; i++)
                            fila[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                        resultado.Datos.Add(fila);
                    }
                    for (int i = 0; i < n; i++)
                        resultado.Tipos[i] = Tipo(declarados[i], resultado.Datos, i);
                    resultado.Filas = resultado.Datos.Count;
                }
            }
            return resultado;
        }

        /// <summary>
        /// Column types are inferred from the declared SQLite type or, failing that, from the first
        /// non-null value. Text always goes out as nvarchar(max), and whole numbers go out as int,
        /// or as bigint once a value leaves int range. SQL Server reports each column's declared
        /// type and length instead.
        /// </summary>
        private static TipoColumna Tipo(string declarado, List<object[]> filas, int columna)
        {
            bool entero = declarado.Contains("INT"), texto = declarado.Contains("CHAR") || declarado.Contains("TEXT") || declarado.Contains("CLOB");
            bool real = declarado.Contains("REAL") || declarado.Contains("FLOA") || declarado.Contains("DOUB");
            if (!entero && !texto && !real)
            {
                foreach (var fila in filas)
                {
                    var v = fila[columna];
                    if (v == null)
                        continue;
                    entero = v is long || v is int;
                    real = v is double || v is float;
                    break;
                }
            }
            if (real)
                return TipoColumna.Real;
            if (!entero)
                return TipoColumna.Texto;
            foreach (var fila in filas)
            {
                var v = fila[columna];
                if (v == null)
                    continue;
                if (!(v is long || v is int))
                    return TipoColumna.Texto;
                long l = Convert.ToInt64(v);
                if (l < int.MinValue || l > int.MaxValue)
                    return TipoColumna.EnteroLargo;
            }
            return TipoColumna.Entero;
        }

        /// <summary>Splits at the separator outside quotes, brackets and parentheses.</summary>
        private static List<string> Dividir(string texto, char separador)
        {
            var partes = new List<string>();
            var actual = new StringBuilder();
            char cierre = '\0';
            int parentesis = 0;
            foreach (char c in texto)
            {
                if (cierre != '\0')
                {
                    if (c == cierre)
                        cierre = '\0';
                }
                else if (c == '\'' || c == '"')
                    cierre = c;
                else if (c == '[')
                    cierre = ']';
                else if (c == '(')
                    parentesis++;
                else if (c == ')')
                    parentesis--;
                else if (c == separador && parentesis == 0)
                {
                    if (actual.ToString().Trim().Length > 0)
                        partes.Add(actual.ToString().Trim());
                    actual.Clear();
                    continue;
                }
                actual.Append(c);
            }
            if (actual.ToString().Trim().Length > 0)
                partes.Add(actual.ToString().Trim());
            return partes;
        }
    }
}
