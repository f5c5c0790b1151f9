/*
 * Starts one local TdsServer per test process on a new temporary data folder and builds connection
 * strings to it. The Lazy starts it on the first Conexion call, and NuevaBase creates a database
 * through master before returning that database's connection string.
 */
using System;
using System.IO;
using BasedeDatos;
using SqlServerStandIn;

namespace Librerias.Tests
{
    /// <summary>Starts the SQL Server stand-in once, on a fresh data folder, and creates test databases.</summary>
    public static class Servidor
    {
        private static readonly Lazy<int> puerto = new Lazy<int>(() =>
        {
            var carpeta = Path.Combine(Path.GetTempPath(), "librerias-tests-" + Guid.NewGuid().ToString("N"));
            // The server is given port 0, and the port it reports after Start goes into every
            // connection string.
            var servidor = new TdsServer(0, carpeta);
            servidor.Start();
            return servidor.Port;
        });

        public static string Conexion(string baseDatos)
        {
            return "Data Source=127.0.0.1," + puerto.Value + ";Initial Catalog=" + baseDatos + ";User ID=sa;Password=standin";
        }

        public static string NuevaBase(string nombre)
        {
            new SqlServer().ExecuteQuerySet("CREATE DATABASE " + nombre, Conexion("master"));
            return Conexion(nombre);
        }
    }
}
