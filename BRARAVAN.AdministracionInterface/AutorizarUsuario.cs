/*
 * Checks a user's login against a system and turns each component's stored numeric state into five
 * yes/no rights: delete, execute, print, edit and add. Permisos builds SQL text from escaped
 * arguments, runs it through SqlServer.ExecuteQueryGetReader, and maps any failure to false or 0.
 * Each right is one bit of a value in 0..31: 1 delete, 2 execute, 4 print, 8 edit, 16 add.
 * PermisosT loads every component of one user and system once, caches each name and state in
 * parallel lists, and answers the same five questions by component name. Its getPermisos must run
 * before those answers mean anything.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using BasedeDatos;

namespace BRARAVAN.AdministracionInterface
{
    public class Permisos 
    {
        private SqlServer objSqlserver = new SqlServer();

        /// <summary>
        /// Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. O'Hara
        /// becomes O''Hara, and null stays null; PermisosT uses it too.
        /// </summary>
        internal static String Escapar(String valor)
        {
            return valor == null ? null : valor.Replace("'", "''");
        }

        /// <summary>
        /// Returns true as soon as one row links the user, with that password, to a component of
        /// the system; no rows or any exception gives false.
        /// </summary>
        public bool acceso(String Usuario, String Password, String Sistema, String conexion)
        {
            try
            {
                String Query = "select * from Usuario,Usuario_tiene_Componente where  Usuario_idUsuario=idUsuario and "+
                               "Usuario_idUsuario='" + Escapar(Usuario) + "' and Pasword='" + Escapar(Password) +
                               "' and Componente_Sistema_idSistema='" + Escapar(Sistema) + "'";
           
                using (System.Data.SqlClient.SqlDataReader dr = objSqlserver.ExecuteQueryGetReader(Query, conexion))
                {
                    while (dr.Read())
                    {
                        return true;
                    }
                    return false;
                }
            }
            catch
            {
                return false;
            }
        }
        public Int32 getPermisos(String Usuario, String nombreObjeto,String nombreSistema, String conexion)
        {
            try
            {
                String Query = "Select Estado_idEstado from Componente, Usuario_tiene_Componente where " +
                               "NombreComponente=Componente_NombreComponente and Sistema_idSistema=Componente_Sistema_idSistema and NombreComponente='"+
                               Escapar(nombreObjeto) + "' and Sistema_idSistema='"+Escapar(nombreSistema)+
                               "' and Usuario_idusuario='" + Escapar(Usuario) + "'";
                // Stays empty when no row matches, so int.Parse throws and the catch returns 0,
                // meaning no rights; when several rows match, the last one read wins.
                String Permisos = "";
                using (System.Data.SqlClient.SqlDataReader dr = objSqlserver.ExecuteQueryGetReader(Query, conexion))
                {
                    while (dr.Read())
                    {
                        Permisos=dr.GetValue(0).ToString();
                    }
                }
                return int.Parse(Permisos);
            }
            catch
            {
                return 0;

            }
        }
        /// <summary>
        /// True when the value-1 bit is set within 1..31; for 13 (8+4+1) this is true, as are
        /// Imprimir and Editar, while Ejecutar and Agregar are false. Values above 31 or below 0
        /// give false from every check.
        /// </summary>
        public bool Eliminar(Int32 Permisos)
        {
            if (Permisos==1|Permisos==3|Permisos==5|Permisos==7|Permisos==9|Permisos==11|Permisos==13|Permisos==15|
               Permisos == 17 | Permisos == 19 | Permisos == 21 | Permisos == 23 | Permisos == 25 | Permisos == 27 | 
               Permisos == 29 | Permisos == 31)
            {
                return true;
            }
            else return false;
        }
        /// <summary>
        /// True when the value-2 bit is set within 0..31, e.g. 6 or 7 but not 5.
        /// </summary>
        public bool Ejecutar(Int32 Permisos)
        {
            if (Permisos == 2 | Permisos == 3 | Permisos == 6 | Permisos == 7 | Permisos == 10 | Permisos == 11 | 
                Permisos == 14 | Permisos == 15 | Permisos == 18 | Permisos == 19 | Permisos == 22 | Permisos == 23 | 
                Permisos == 26 | Permisos == 27 | Permisos == 30 | Permisos == 31)
            {
                return true;
            }
            else return false;    
        }
        /// <summary>
        /// True when the value-4 bit is set within 0..31, e.g. 5 but not 3.
        /// </summary>
        public bool Imprimir(Int32 Permisos)
        {
            if (Permisos == 4 | Permisos == 5 | Permisos == 6 | Permisos == 7 | Permisos == 12 | Permisos == 13 | 
                Permisos == 14 | Permisos == 15 | Permisos == 20 | Permisos == 21 | Permisos == 22 | Permisos == 23 | 
                Permisos == 28 | Permisos == 29 | Permisos == 30 | Permisos == 31)
            {
                return true;
            }
            else return false;   
        }
        /// <summary>
        /// True when the value-8 bit is set within 0..31, e.g. 12 but not 7.
        /// </summary>
        public bool Editar(Int32 Permisos)
        {
            if (Permisos == 8 | Permisos == 9 | Permisos == 10 | Permisos == 11 | Permisos == 12 | Permisos == 13 |
                Permisos == 14 | Permisos == 15 | Permisos == 24 | Permisos == 25 | Permisos == 26 | Permisos == 27 | 
                Permisos == 28 | Permisos == 29 | Permisos == 30 | Permisos == 31)
            {
                return true;
            }
            else return false;   
        }
        /// <summary>
        /// Tests the value-16 bit, which within 0..31 means any value from 16 to 31.
        /// </summary>
        public bool Agregar(Int32 Permisos)
        {
            if (Permisos == 16 | Permisos == 17 | Permisos == 18 | Permisos == 19 | Permisos == 20 | Permisos == 21 | 
                Permisos == 22 | Permisos == 23 | Permisos == 24 | Permisos == 25 | Permisos == 26 | Permisos == 27 | 
                Permisos == 28 | Permisos == 29 | Permisos == 30 | Permisos == 31)
            {
                return true;
            }
            else return false;  
        }

    }
    /// <summary>
    /// Per-user cache of component states for one system, reusing Permisos for both the lookups and
    /// the bit tests.
    /// </summary>
    public class PermisosT
    {
        private SqlServer objSqlserver = new SqlServer();
        private Permisos objPermisos=new Permisos();
        /// <summary>
        /// ListPermisos and ListObjetos are parallel: index i of each describes the same component.
        /// </summary>
        private List<int> ListPermisos=new List<int>();
        private List<String> ListObjetos = new List<string>();
        public void getPermisos(String Usuario,String nombreSistema, String conexion)
        {
            // Clearing first makes a reload replace, not append to, the previous user's or
            // system's entries.
            ListPermisos.Clear();
            ListObjetos.Clear();
            try
            {
                String Query = "Select Estado_idEstado,Componente_NombreComponente from Usuario_tiene_Componente where " +
                               "Componente_Sistema_idSistema='" + Permisos.Escapar(nombreSistema) + "' and Usuario_idusuario='" + Permisos.Escapar(Usuario) + "'";

                using (System.Data.SqlClient.SqlDataReader dr = objSqlserver.ExecuteQueryGetReader(Query, conexion))
                {
                    while (dr.Read())
                    {
                        // The state column this query returns is not used; each component's state
                        // comes from a second query through Permisos.getPermisos, so a failed
                        // lookup stores 0 for that name.
                        ListPermisos.Add(objPermisos.getPermisos(Usuario,dr.GetValue(1).ToString(),nombreSistema,conexion));
                        ListObjetos.Add(dr.GetValue(1).ToString());
                    }
                }

            }
            catch
            {
                // Any exception empties both lists, so a partial load never leaves some components
                // cached and others missing.
                ListPermisos.Clear();
                ListObjetos.Clear();
            }

        }
        /// <summary>
        /// Takes the first entry with that exact name; an unknown name, or a call before
        /// getPermisos, yields 0, which every check turns into false.
        /// </summary>
        private int PermisosDe(String NombreObjeto)
        {
            int indice = ListObjetos.IndexOf(NombreObjeto);
            return indice < 0 ? 0 : ListPermisos[indice];
        }
        public bool Eliminar(String NombreObjeto)
        {
            return objPermisos.Eliminar(PermisosDe(NombreObjeto));

        }
        public bool Ejecutar(String NombreObjeto)
        {
            return objPermisos.Ejecutar(PermisosDe(NombreObjeto));

        }
        public bool Imprimir(String NombreObjeto)
        {
            return objPermisos.Imprimir(PermisosDe(NombreObjeto));

        }
        public bool Editar(String NombreObjeto)
        {
            return objPermisos.Editar(PermisosDe(NombreObjeto));

        }
        public bool Agregar(String NombreObjeto)
        {
            return objPermisos.Agregar(PermisosDe(NombreObjeto));

        }
    }
}
