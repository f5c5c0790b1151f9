/*
 * Runs SqlServer's query, reader, scalar, update, transaction and stored-procedure methods against
 * a database made once for the class by Servidor.NuevaBase. Each test creates its own table, so
 * tests share the database without touching each other's rows. The fresh server folder per run
 * means CREATE TABLE never meets an old table.
 */
using System.Collections.Generic;
using System.Data;
using BasedeDatos;
using Xunit;

namespace Librerias.Tests
{
    public class SqlServerTests
    {
        private static readonly string conexion = Servidor.NuevaBase("PruebasSqlServer");
        private readonly SqlServer sql = new SqlServer();

        private void Tabla(string nombre)
        {
            Assert.True(sql.ExecuteQuerySet("CREATE TABLE " + nombre + " (id INTEGER NOT NULL PRIMARY KEY, nombre VARCHAR(50) NULL)", conexion));
        }

        [Fact]
        public void Consultas_devuelven_lo_guardado()
        {
            Tabla("Lectura");
            Assert.True(sql.ExecuteQuerySet("INSERT INTO Lectura VALUES (1, 'uno'); INSERT INTO Lectura VALUES (2, NULL)", conexion));

            var ds = sql.ExecuteQueryGet("select id, nombre from Lectura order by id", conexion);
            Assert.Equal(2, ds.Tables[0].Rows.Count);
            Assert.Equal(1, ds.Tables[0].Rows[0]["id"]);
            Assert.Equal("uno", ds.Tables[0].Rows[0]["nombre"]);
            // A NULL column comes back as DBNull.Value, not null, in the DataSet.
            Assert.Equal(System.DBNull.Value, ds.Tables[0].Rows[1]["nombre"]);

            // The third argument names the result table, so it is reachable as Tables["Lectura"]
            // rather than only Tables[0].
            var nombrada = sql.ExecuteQueryGet("select * from Lectura", conexion, "Lectura");
            Assert.Equal(2, nombrada.Tables["Lectura"].Rows.Count);

            var lector = sql.ExecuteQueryGetReader("select nombre from Lectura where id = 1", conexion);
            Assert.True(lector.Read());
            Assert.Equal("uno", lector.GetString(0));

            Assert.Equal("2", sql.ExecuteQueryGetString("select COUNT(*) from Lectura", conexion));
            Assert.True(sql.ExecuteQueryUpdate("select * from Lectura", conexion, ds));
        }

        [Fact]
        public void Lista_de_sentencias_es_una_transaccion()
        {
            Tabla("Lista");
            Assert.True(sql.ExecuteQuerySet(new List<string> { "INSERT INTO Lista VALUES (1, 'a')", "INSERT INTO Lista VALUES (2, 'b')" }, conexion));
            // Key 1 already exists, so the second insert fails; the count of 2 below shows the
            // insert of 3 was rolled back with it.
            Assert.False(sql.ExecuteQuerySet(new List<string> { "INSERT INTO Lista VALUES (3, 'c')", "INSERT INTO Lista VALUES (1, 'repetido')" }, conexion));
            Assert.Equal("2", sql.ExecuteQueryGetString("select COUNT(*) from Lista", conexion));
        }

        [Fact]
        public void Procedimiento_es_verdadero_solo_cuando_regresa_1()
        {
            Tabla("Claves");
            sql.ExecuteQuerySet("INSERT INTO Claves VALUES (7, 'siete')", conexion);
            Assert.True(sql.ExecuteQuerySet("CREATE PROCEDURE dbo.ExisteClave @id int AS RETURN (SELECT COUNT(*) FROM Claves WHERE id = @id)", conexion));
            // The procedure returns the match count: id 7 gives 1 and true, id 8 gives 0 and
            // false.
            Assert.True(sql.ExecuteStoreProcedure("7", "ExisteClave", conexion));
            Assert.False(sql.ExecuteStoreProcedure("8", "ExisteClave", conexion));
        }

        [Fact]
        public void Sentencia_invalida_da_falso_y_consulta_invalida_da_nulo()
        {
            // A missing table gives false, null or false here instead of an exception reaching the
            // test.
            Assert.False(sql.ExecuteQuerySet("INSERT INTO NoExiste VALUES (1)", conexion));
            Assert.Null(sql.ExecuteQueryGet("select * from NoExiste", conexion));
            Assert.False(sql.ExecuteStoreProcedure("1", "NoExiste", conexion));

            // select 1 shows the connection still answers after the failures, while a failing
            // scalar query gives null.
            Assert.Equal("1", sql.ExecuteQueryGetString("select 1", conexion));
            Assert.Null(sql.ExecuteQueryGetString("select nombre from NoExiste", conexion));
        }
    }
}
