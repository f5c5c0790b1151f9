Public Class InicioTests
    Implements IDisposable

    Private ReadOnly mensajes As New Mensajes

    <Fact>
    Public Sub Primer_inicio_crea_la_base_y_solo_entra_con_la_contrasena()
        Dim conexion As String = NuevoServidor()

        Entrar("otra")
        Assert.Equal("Validación de Acceso", mensajes.Ultimo())
        Assert.Null(FormularioAbierto())
        Entrar("")
        Assert.Equal(2, mensajes.Titulos.Count)
        Assert.Null(FormularioAbierto())

        Entrar("Administrador")
        Assert.NotNull(FormularioAbierto())
        Assert.False(Admin.My.Forms.LoginAdmin.Visible)
        Dim sql As New BasedeDatos.SqlServer()
        Assert.Equal("32", sql.ExecuteQueryGetString("select COUNT(*) from Estado", conexion))
        Assert.Equal("32", sql.ExecuteQueryGetString("select idEstado from Estado where NombreEstado='00000'", conexion))
        Assert.Equal("Administracion", sql.ExecuteQueryGetString("select Grupo_idGrupo from Usuario where idUsuario='Administrador'", conexion))

        FormularioAbierto().Close()
        Application.DoEvents()
        Assert.Empty(Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
