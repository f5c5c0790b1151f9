/*
 * Builds one shared database before the first test and then checks two permission readers against
 * it. Permisos checks a login and returns one component's mask, while PermisosT is filled for a
 * user and system and then answered by component name. Each permission is one bit of a mask:
 * Agregar 16, Editar 8, Imprimir 4, Ejecutar 2, Eliminar 1. The same component name under two
 * systems with different masks shows whether lookups stay within the system asked for.
 */
using System.Collections;
using Admin;
using BRARAVAN.AdministracionInterface;
using Xunit;

namespace Librerias.Tests
{
    public class PermisosTests
    {
        /// <summary>
        /// The static initializer runs Preparar once, before any test reads this field, and every
        /// test shares the same rows, so none of them may change the data. If an assert in Preparar
        /// fails, the failure surfaces as a TypeInitializationException in each test.
        /// </summary>
        private static readonly string conexion = Preparar();

        /// <summary>The tables of Administracion.construirBD, a user with rights 26 and 5 on two components,
        /// and 3 on a component of the same name in a second system.</summary>
        private static string Preparar()
        {
            var conexion = Servidor.NuevaBase("PruebasPermisos");
            var admin = new Administracion();
            Assert.True(admin.construirBD(conexion));
            Assert.True(admin.InsertarGrupo("Contadores", "", "0", 0, conexion));
            Assert.True(admin.InsertarUsuario("juan", "clave", "Contadores", conexion));
            Assert.True(admin.InsertarSistema("Contabilidad", "", conexion));
            Assert.True(admin.InsertarComponentes(new ArrayList { "Contabilidad", "Polizas", "Reportes" }, "Contabilidad", conexion));
            // 26 is 16 + 8 + 2, which gives Agregar, Editar and Ejecutar.
            Assert.True(admin.InsertarUsuariotieneComponente("juan", "Polizas", 26, "Contabilidad", conexion));
            // 5 is 4 + 1, which gives Imprimir and Eliminar.
            Assert.True(admin.InsertarUsuariotieneComponente("juan", "Reportes", 5, "Contabilidad", conexion));
            Assert.True(admin.InsertarSistema("Nomina", "", conexion));
            Assert.True(admin.InsertarComponentes(new ArrayList { "Nomina", "Reportes" }, "Nomina", conexion));
            // 3 is 2 + 1, which gives Ejecutar and Eliminar on a component also named Reportes, so
            // a lookup that ignores the system would find two rows.
            Assert.True(admin.InsertarUsuariotieneComponente("juan", "Reportes", 3, "Nomina", conexion));
            return conexion;
        }

        [Fact]
        public void Acceso_pide_la_contrasena_del_usuario()
        {
            var permisos = new Permisos();
            Assert.True(permisos.acceso("juan", "clave", "Contabilidad", conexion));
            Assert.False(permisos.acceso("juan", "otra", "Contabilidad", conexion));
            // Ventas was never inserted, so the right password still fails.
            Assert.False(permisos.acceso("juan", "clave", "Ventas", conexion));

            // With one pooled connection, the second call only gets it if the first gave it back.
            var unaConexion = conexion + ";Max Pool Size=1;Connect Timeout=2";
            Assert.True(permisos.acceso("juan", "clave", "Contabilidad", unaConexion));
            Assert.Equal(26, permisos.getPermisos("juan", "Polizas", "Contabilidad", unaConexion));
        }

        [Fact]
        public void GetPermisos_lee_la_mascara_del_componente()
        {
            var permisos = new Permisos();
            int mascara = permisos.getPermisos("juan", "Polizas", "Contabilidad", conexion);
            Assert.Equal(26, mascara);
            Assert.True(permisos.Agregar(mascara));
            Assert.True(permisos.Editar(mascara));
            Assert.True(permisos.Ejecutar(mascara));
            Assert.False(permisos.Imprimir(mascara));
            Assert.False(permisos.Eliminar(mascara));
            // A component with no row gives mask 0, so all five checks on it read false.
            Assert.Equal(0, permisos.getPermisos("juan", "NoExiste", "Contabilidad", conexion));
        }

        [Fact]
        public void Cada_permiso_es_un_bit_de_la_mascara()
        {
            var permisos = new Permisos();
            // The values 0 to 31 cover every combination of the five bits, and 32 has none of them
            // set, so all five checks must be false for it.
            for (int m = 0; m <= 32; m++)
            {
                bool valida = m < 32;
                // For example, m = 26 (binary 11010) expects Agregar, Editar and Ejecutar true and
                // Imprimir and Eliminar false, the same result as the Polizas test.
                Assert.Equal(valida && (m & 16) != 0, permisos.Agregar(m));
                Assert.Equal(valida && (m & 8) != 0, permisos.Editar(m));
                Assert.Equal(valida && (m & 4) != 0, permisos.Imprimir(m));
                Assert.Equal(valida && (m & 2) != 0, permisos.Ejecutar(m));
                Assert.Equal(valida && (m & 1) != 0, permisos.Eliminar(m));
            }
        }

        [Fact]
        public void PermisosT_responde_por_nombre_de_componente()
        {
            var permisos = new PermisosT();
            // The name-only checks below need this call to have run first for the user and system.
            permisos.getPermisos("juan", "Contabilidad", conexion);
            Assert.True(permisos.Agregar("Polizas"));
            Assert.False(permisos.Eliminar("Polizas"));
            Assert.True(permisos.Imprimir("Reportes"));
            // Reportes in Contabilidad holds 5, so Imprimir and Eliminar are true and the other
            // three are false.
            Assert.True(permisos.Eliminar("Reportes"));
            Assert.False(permisos.Editar("Reportes"));
            Assert.False(permisos.Ejecutar("Reportes"));
            // Balances was never inserted, so it answers false.
            Assert.False(permisos.Agregar("Balances"));
        }

        [Fact]
        public void Cada_sistema_responde_su_propia_mascara()
        {
            var permisos = new Permisos();
            Assert.Equal(5, permisos.getPermisos("juan", "Reportes", "Contabilidad", conexion));
            // The same user and component name give 5 or 3, depending only on the system.
            Assert.Equal(3, permisos.getPermisos("juan", "Reportes", "Nomina", conexion));

            var nomina = new PermisosT();
            nomina.getPermisos("juan", "Nomina", conexion);
            // Nomina's mask 3 lacks the Imprimir bit (4) that Contabilidad's 5 has, so this shows
            // PermisosT kept only the system it was filled for.
            Assert.False(nomina.Imprimir("Reportes"));
            Assert.True(nomina.Ejecutar("Reportes"));
        }
    }
}
