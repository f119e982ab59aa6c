// Stand-in for SQL Server, so that the program and its tests run on a machine that has none.
// A small TDS 7.4 server for Mono's System.Data.SqlClient: any login is taken, no encryption.
// It takes SQL batches and sp_executesql calls, turns their T-SQL into SQLite's (Traducir) and
// hands it to a SQLite database file (Mono.Data.Sqlite), which does all the work; it answers with
// result sets, row counts and errors. It listens where the "Phil" connection string of its config
// points, and creates the tables of 001_DAL/Tablas.sql on a new database file.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Mono.Data.Sqlite;

namespace SqlServerStub
{
    public static class Servidor
    {
        // One connection for all clients; each request holds it alone.
        private static SqliteConnection db;

        // The server's collation, given at login and again with every NVARCHAR column.
        private static readonly byte[] intercalacion = { 0x09, 0x04, 0xD0, 0x00, 0x34 };

        // Usage: SqlServerStub.exe [database file, default datos.db]
        public static void Main(string[] args)
        {
            Iniciar(args.Length > 0 ? args[0] : "datos.db");
            Console.WriteLine("SQL Server stand-in listening; Ctrl+C ends it.");
            Thread.Sleep(Timeout.Infinite);
        }

        public static void Iniciar(string archivo)
        {
            bool nueva = !File.Exists(archivo);
            db = new SqliteConnection("Data Source=" + archivo);
            db.Open();
            if (nueva)
                using (var cmd = new SqliteCommand(Traducir(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Tablas.sql"))), db))
                    cmd.ExecuteNonQuery();
            string[] fuente = new SqlConnectionStringBuilder(ConfigurationManager.ConnectionStrings["Phil"].ConnectionString).DataSource.Split(',');
            var oyente = new TcpListener(IPAddress.Parse(fuente[0]), fuente.Length > 1 ? int.Parse(fuente[1]) : 1433);
            oyente.Start();
            new Thread(() =>
            {
                while (true)
                {
                    TcpClient cliente = oyente.AcceptTcpClient();
                    new Thread(() => Atender(cliente)) { IsBackground = true }.Start();
                }
            }) { IsBackground = true }.Start();
        }

        private static void Atender(TcpClient cliente)
        {
            using (cliente)
            {
                Stream red = cliente.GetStream();
                int tipo;
                byte[] mensaje;
                while ((mensaje = Leer(red, out tipo)) != null)
                {
                    var respuesta = new MemoryStream();
                    var w = new BinaryWriter(respuesta);
                    if (tipo == 0x12)
                        // PRELOGIN: VERSION 15.0, ENCRYPTION 02 (not supported)
                        w.Write(new byte[] { 0, 0, 11, 0, 6, 1, 0, 17, 0, 1, 0xFF, 15, 0, 0, 0, 0, 0, 2 });
                    else if (tipo == 0x10)
                    {
                        // LOGIN7: collation ENVCHANGE, LOGINACK, DONE
                        w.Write(new byte[] { 0xE3, 8, 0, 7, 5 });
                        w.Write(intercalacion);
                        w.Write((byte)0);
                        Token(w, 0xAD, t =>
                        {
                            t.Write((byte)1);
                            t.Write(new byte[] { 0x74, 0, 0, 4 });
                            Texto(t, "SqlServerStub", false);
                            t.Write(new byte[] { 15, 0, 0, 0 });
                        });
                        Done(w, 0, 0);
                    }
                    else
                        lock (db) Ejecutar(tipo, mensaje, w);
                    Enviar(red, respuesta.ToArray());
                }
            }
        }

        // One client message, which may span several packets; null when the client has gone.
        private static byte[] Leer(Stream red, out int tipo)
        {
            var datos = new MemoryStream();
            var cabecera = new byte[8];
            tipo = 0;
            do
            {
                if (!Llenar(red, cabecera)) return null;
                tipo = cabecera[0];
                var cuerpo = new byte[(cabecera[2] << 8 | cabecera[3]) - 8];
                if (!Llenar(red, cuerpo)) return null;
                datos.Write(cuerpo, 0, cuerpo.Length);
            } while ((cabecera[1] & 1) == 0);
            return datos.ToArray();
        }

        private static bool Llenar(Stream red, byte[] b)
        {
            for (int n = 0, k; n < b.Length; n += k)
                if ((k = red.Read(b, n, b.Length - n)) <= 0) return false;
            return true;
        }

        // Replies in packets of the client's default size, 4096 bytes.
        private static void Enviar(Stream red, byte[] datos)
        {
            int i = 0;
            do
            {
                int n = Math.Min(4088, datos.Length - i);
                var paquete = new byte[n + 8];
                paquete[0] = 4;
                paquete[1] = (byte)(i + n == datos.Length ? 1 : 0);
                paquete[2] = (byte)((n + 8) >> 8);
                paquete[3] = (byte)(n + 8);
                paquete[6] = 1;
                Buffer.BlockCopy(datos, i, paquete, 8, n);
                red.Write(paquete, 0, paquete.Length);
                i += n;
            } while (i < datos.Length);
        }

        private static void Ejecutar(int tipo, byte[] mensaje, BinaryWriter w)
        {
            var r = new BinaryReader(new MemoryStream(mensaje));
            r.BaseStream.Position = r.ReadInt32(); // ALL_HEADERS
            string sql;
            var parametros = new List<KeyValuePair<string, object>>();
            if (tipo == 0x01)
                sql = Encoding.Unicode.GetString(mensaje, (int)r.BaseStream.Position, mensaje.Length - (int)r.BaseStream.Position);
            else
            {
                r.ReadBytes(6); // 0xFFFF, procedure 10 (sp_executesql), option flags
                sql = (string)Parametro(r).Value;
                Parametro(r); // the declarations
                while (r.BaseStream.Position < mensaje.Length) parametros.Add(Parametro(r));
            }
            try
            {
                using (var cmd = new SqliteCommand(Traducir(sql), db))
                {
                    foreach (var p in parametros) cmd.Parameters.AddWithValue(p.Key, p.Value ?? DBNull.Value);
                    using (SqliteDataReader lector = cmd.ExecuteReader())
                    {
                        var filas = new List<object[]>();
                        while (lector.Read())
                        {
                            var fila = new object[lector.FieldCount];
                            lector.GetValues(fila);
                            filas.Add(fila);
                        }
                        if (lector.FieldCount == 0)
                        {
                            Done(w, 0x10, lector.RecordsAffected);
                            return;
                        }
                        Resultado(w, lector, filas);
                    }
                }
            }
            catch (Exception ex)
            {
                Token(w, 0xAA, t =>
                {
                    t.Write(50000);
                    t.Write((byte)1);
                    t.Write((byte)16);
                    Texto(t, ex.Message, true);
                    Texto(t, "SqlServerStub", false);
                    Texto(t, "", false);
                    t.Write(1);
                });
                Done(w, 0x02, 0);
            }
        }

        // An RPC parameter: NVARCHAR, INTN or DATETIMN, as the DAL sends them.
        private static KeyValuePair<string, object> Parametro(BinaryReader r)
        {
            string nombre = Encoding.Unicode.GetString(r.ReadBytes(2 * r.ReadByte()));
            r.ReadByte(); // status
            byte tipo = r.ReadByte();
            object valor = null;
            if (tipo == 0xE7)
            {
                r.ReadBytes(7); // max length, collation
                int largo = r.ReadUInt16();
                if (largo != 0xFFFF) valor = Encoding.Unicode.GetString(r.ReadBytes(largo));
            }
            else
            {
                r.ReadByte(); // max length
                byte[] v = r.ReadBytes(r.ReadByte());
                // an empty value is null
                if (tipo == 0x6F && v.Length > 0) valor = new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v, 0)).AddMilliseconds(BitConverter.ToUInt32(v, 4) * 10 / 3.0);
                else if (v.Length > 0) valor = v.Length == 8 ? BitConverter.ToInt64(v, 0) : BitConverter.ToInt32(v, 0);
            }
            return new KeyValuePair<string, object>(nombre, valor);
        }

        // Columns as SQL Server would type them: DATE as DATEN, integers as INTN 4, the rest NVARCHAR.
        private static void Resultado(BinaryWriter w, SqliteDataReader lector, List<object[]> filas)
        {
            var tipos = new byte[lector.FieldCount];
            w.Write((byte)0x81);
            w.Write((ushort)tipos.Length);
            for (int i = 0; i < tipos.Length; i++)
            {
                string declarado = lector.GetDataTypeName(i).ToUpperInvariant();
                object ejemplo = filas.Count > 0 ? filas[0][i] : null;
                tipos[i] = declarado.Contains("DATE") || ejemplo is DateTime ? (byte)0x28
                    : declarado.Contains("INT") || ejemplo is long ? (byte)0x26 : (byte)0xE7;
                w.Write(0);
                w.Write((ushort)9);
                w.Write(tipos[i]);
                if (tipos[i] == 0x26) w.Write((byte)4);
                if (tipos[i] == 0xE7)
                {
                    w.Write((ushort)8000);
                    w.Write(intercalacion);
                }
                Texto(w, lector.GetName(i), false);
            }
            foreach (object[] fila in filas)
            {
                w.Write((byte)0xD1);
                for (int i = 0; i < tipos.Length; i++)
                {
                    object v = fila[i] is DBNull ? null : fila[i];
                    if (tipos[i] == 0xE7)
                    {
                        byte[] texto = v == null ? null : Encoding.Unicode.GetBytes(Convert.ToString(v));
                        w.Write(texto == null ? (ushort)0xFFFF : (ushort)texto.Length);
                        if (texto != null) w.Write(texto);
                    }
                    else if (v == null) w.Write((byte)0);
                    else if (tipos[i] == 0x26)
                    {
                        w.Write((byte)4);
                        w.Write(Convert.ToInt32(v));
                    }
                    else
                    {
                        int dias = (Convert.ToDateTime(v) - DateTime.MinValue).Days;
                        w.Write(new byte[] { 3, (byte)dias, (byte)(dias >> 8), (byte)(dias >> 16) });
                    }
                }
            }
            Done(w, 0x10, filas.Count);
        }

        private static void Done(BinaryWriter w, ushort estado, long filas)
        {
            w.Write((byte)0xFD);
            w.Write(estado);
            w.Write((ushort)0);
            w.Write(filas);
        }

        private static void Token(BinaryWriter w, byte tipo, Action<BinaryWriter> cuerpo)
        {
            var datos = new MemoryStream();
            cuerpo(new BinaryWriter(datos));
            w.Write(tipo);
            w.Write((ushort)datos.Length);
            w.Write(datos.ToArray());
        }

        // B_VARCHAR (1-byte length) or US_VARCHAR (2-byte length) of UTF-16 text.
        private static void Texto(BinaryWriter w, string s, bool largo)
        {
            if (largo) w.Write((ushort)s.Length); else w.Write((byte)s.Length);
            w.Write(Encoding.Unicode.GetBytes(s));
        }

        // T-SQL to SQLite: an IDENTITY column becomes SQLite's row id; text columns compare without
        // regard to case, as under SQL Server's default collation; '+' beside a string literal joins
        // strings; an INSERT with no column list gets the table's columns but the identity.
        private static string Traducir(string sql)
        {
            sql = Regex.Replace(sql, @"\bINT\s+IDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase);
            sql = Regex.Replace(sql, @"\bN?VARCHAR\s*\(\s*(\d+|MAX)\s*\)", "$0 COLLATE NOCASE", RegexOptions.IgnoreCase);
            sql = Regex.Replace(sql, @"'(?:[^']|'')*'|(?<='\s*)\+|\+(?=\s*')", m => m.Value == "+" ? "||" : m.Value);
            return Regex.Replace(sql, @"\bINSERT\s+INTO\s+(\w+)\s*(?=VALUES\b)", m => m.Value + "(" + Columnas(m.Groups[1].Value) + ") ", RegexOptions.IgnoreCase);
        }

        private static string Columnas(string tabla)
        {
            var columnas = new List<string>();
            using (var cmd = new SqliteCommand("SELECT name FROM pragma_table_info(@tabla) WHERE NOT (pk = 1 AND type = 'INTEGER')", db))
            {
                cmd.Parameters.AddWithValue("@tabla", tabla);
                using (SqliteDataReader lector = cmd.ExecuteReader())
                    while (lector.Read()) columnas.Add(lector.GetString(0));
            }
            return string.Join(",", columnas);
        }
    }
}
