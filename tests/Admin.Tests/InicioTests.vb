Imports System.Data.SqlClient

Public Class InicioTests
    Implements IDisposable

    ''' <summary>
    ''' Records the titles and texts of message boxes shown during a test. xUnit builds a new
    ''' instance for each test and calls Dispose afterwards, which releases it.
    ''' </summary>
    Private ReadOnly mensajes As New Mensajes

    <Fact>
    Public Sub Primer_inicio_crea_la_base_y_solo_entra_con_la_contrasena()
        Dim conexion As String = NuevoServidor()

        ' A wrong password must show the access-validation message and open no main form. The
        ' empty password that follows must add a second message, so Titulos holds two entries and
        ' still no form is open.
        Entrar("otra")
        Assert.Equal("Validación de Acceso", mensajes.Ultimo())
        Assert.Null(FormularioAbierto())
        Entrar("")
        Assert.Equal(2, mensajes.Titulos.Count)
        Assert.Null(FormularioAbierto())

        ' On a fresh server, logging in as Administrador must open the main form and hide the
        ' login form. It must also seed the database: 32 Estado rows, with state '00000' at id 32,
        ' and the Administrador user in group Administracion.
        Entrar("Administrador")
        Assert.NotNull(FormularioAbierto())
        Assert.False(Admin.My.Forms.LoginAdmin.Visible)
        Dim sql As New BasedeDatos.SqlServer()
        Assert.Equal("32", sql.ExecuteQueryGetString("select COUNT(*) from Estado", conexion))
        Assert.Equal("32", sql.ExecuteQueryGetString("select idEstado from Estado where NombreEstado='00000'", conexion))
        Assert.Equal("Administracion", sql.ExecuteQueryGetString("select Grupo_idGrupo from Usuario where idUsuario='Administrador'", conexion))

        ' DoEvents lets the close be processed. The test expects no form, the hidden login
        ' included, to stay open afterwards.
        FormularioAbierto().Close()
        Application.DoEvents()
        Assert.Equal(0, Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub Cada_inicio_agrega_las_columnas_nuevas_a_una_base_anterior()
        Dim conexion As String = NuevoServidor()
        Dim sql As New BasedeDatos.SqlServer()
        ' CREATE DATABASE runs against master because the catalog named in conexion does not exist
        ' yet.
        Dim master As New SqlConnectionStringBuilder(conexion) With {.InitialCatalog = "master"}
        Assert.True(sql.ExecuteQuerySet("CREATE DATABASE Administrador", master.ConnectionString))
        ' Builds an older schema: Grupo lacks IdentEmpresas and ManejaSucursales, and
        ' Usuario_tiene_Empresa lacks NSUCURSALEMP. Its only user has a password equal to its
        ' name, through the shared @usuario parameter.
        Assert.True(sql.ExecuteQuerySet(New List(Of String) From { _
            "CREATE TABLE Grupo (idGrupo VARCHAR(100) NOT NULL, Descripcion TEXT NULL, PRIMARY KEY(idGrupo))", _
            "CREATE TABLE Usuario (idUsuario VARCHAR(100) NOT NULL, Grupo_idGrupo VARCHAR(100) NOT NULL, Pasword VARCHAR(100) NOT NULL, PRIMARY KEY(idUsuario))", _
            "CREATE TABLE Usuario_tiene_Empresa (Usuario_idUsuario VARCHAR(100) NOT NULL, Empresa_NombreEmpresa VARCHAR(150) NOT NULL, Empresa_Sistema_idSistema VARCHAR(100) NOT NULL, Estado_idEstado INTEGER NOT NULL)"}, conexion))
        Using conectada As New SqlConnection(conexion)
            conectada.Open()
            Dim comando As New SqlCommand("Insert Into Usuario(idUsuario, Pasword, Grupo_idGrupo) values(@usuario, @usuario, @grupo)", conectada)
            comando.Parameters.AddWithValue("@usuario", "Administrador")
            comando.Parameters.AddWithValue("@grupo", "Administracion")
            comando.ExecuteNonQuery()
        End Using

        Entrar("Administrador")
        Assert.NotNull(FormularioAbierto())
        ' Each query must yield one table once logging in has added the missing columns.
        Assert.Equal(1, sql.ExecuteQueryGet("select IdentEmpresas, ManejaSucursales from Grupo", conexion).Tables.Count)
        Assert.Equal(1, sql.ExecuteQueryGet("select NSUCURSALEMP from Usuario_tiene_Empresa", conexion).Tables.Count)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
