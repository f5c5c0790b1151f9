Imports System.Data.SqlServerCe
Imports System.IO

''' <summary>
''' Each run gets a new .sdf file in the temp folder, so the table created below starts empty and
''' the row counts asserted later depend only on this test.
''' </summary>
Public Class DataSetTests

    <Fact>
    Public Sub UsuarioTableAdapter_inserta_lee_actualiza_y_borra_en_la_cache_local()
        Dim cadena As String = "Data Source=" & Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sdf")
        Using conexion As New SqlCeConnection(cadena)
            conexion.Open()
            Dim comando As New SqlCeCommand With {.Connection = conexion, .CommandText = _
                "CREATE TABLE Usuario (idUsuario INT NOT NULL PRIMARY KEY, Grupo_idGrupo INT NOT NULL, NombreUsuario NVARCHAR(100) NOT NULL, Password_2 NVARCHAR(100) NOT NULL)"}
            comando.ExecuteNonQuery()
        End Using
        ' The setting is changed before the adapter is constructed, so the adapter's connection
        ' points at the file created above.
        Admin.My.MySettings.Default("ClientAdministradorConnectionString") = cadena
        Dim adaptador As New Admin.AdministradorDataSetTableAdapters.UsuarioTableAdapter()

        ' Insert returns the number of rows affected, so 1 means exactly one row was written.
        Assert.Equal(1, adaptador.Insert(1, 10, "ana", "uno"))
        Dim tabla As Admin.AdministradorDataSet.UsuarioDataTable = adaptador.GetData()
        Assert.Equal("ana", tabla.Rows(0)("NombreUsuario"))
        Assert.Equal(10, tabla.Rows(0)("Grupo_idGrupo"))

        ' Editing a column of the fetched row marks it as modified, so Update sends one update and
        ' returns 1.
        tabla.Rows(0)("Password_2") = "dos"
        Assert.Equal(1, adaptador.Update(tabla))
        Dim datos As New Admin.AdministradorDataSet()
        ' Filling a new typed DataSet reads the row again from the file, showing the new password
        ' was stored and not only held in the earlier table.
        adaptador.Fill(CType(datos.Tables("Usuario"), Admin.AdministradorDataSet.UsuarioDataTable))
        Assert.Equal("dos", datos.Tables("Usuario").Rows(0)("Password_2"))

        ' Deleting key 1 removes the only row, so GetData then returns zero rows.
        Assert.Equal(1, adaptador.Delete(1))
        Assert.Equal(0, adaptador.GetData().Rows.Count)
    End Sub

End Class
