''' <summary>
''' Drives Form1's component-permission screen end to end. It seeds a group with two users, a system
''' and its components through Administracion, then picks combo values, ticks grid cells, saves, and
''' reads Usuario_tiene_Componente back. Mascara returns the stored mask for one user and component,
''' and Rows(0) throws when that row is missing. The single test depends on its order: u1's first
''' save is reloaded, then overwritten for the whole group. Finally getInstancia points the form at
''' a missing server, and saving there must report failure.
''' </summary>
Public Class PermisosComponenteTests
    Implements IDisposable

    Private ReadOnly mensajes As New Mensajes

    Private Function Mascara(ByVal usuario As String, ByVal componente As String) As Object
        Return Tabla("select Estado_idEstado from Usuario_tiene_Componente where Usuario_idUsuario='" & usuario & _
                     "' and Componente_NombreComponente='" & componente & "'").Rows(0)(0)
    End Function

    <Fact>
    Public Sub Configura_guarda_y_recarga_los_permisos_por_componente()
        Dim formulario As Admin.Form1 = Abrir()
        Dim administracion As New Admin.Administracion()
        administracion.InsertarGrupo("Calidad", "", "0", 0, Conexion())
        administracion.InsertarUsuario("u1", "x", "Calidad", Conexion())
        administracion.InsertarUsuario("u2", "x", "Calidad", Conexion())
        administracion.InsertarSistema("Nomina", "", Conexion())
        ' The first list entry is the system itself; only Altas and Recibos become grid rows, in
        ' that order.
        administracion.InsertarComponentes(New ArrayList From {"Nomina", "Altas", "Recibos"}, "Nomina", Conexion())

        Pulsar(formulario, "Permisos")
        Assert.True(formulario.GroupBoxPermisosUsuario.Visible)
        Elegir(formulario.ComboBox1, "Calidad")
        Elegir(formulario.ComboBoxPermisoUsuarios, "u1")
        Elegir(formulario.ComboBoxPermisoSistema, "Nomina")
        formulario.ButtonConfigurarPermisos.PerformClick()
        Dim grid As DataGridView = formulario.DataGridView1
        Assert.Equal({"Altas", "Recibos"}, Columna(grid, "Componente"))

        'Agregar y Visualizar en Altas (16 + 2); Recibos sin permisos se guarda como 32.
        grid.Item("Agregar", 0).Value = True
        grid.Item("Ejecutar", 0).Value = True
        formulario.Button17.PerformClick()
        Assert.Equal("Los datos fueron guardados satisfactoriamente", mensajes.Textos.Last())
        Assert.Equal(18, Mascara("u1", "Altas"))
        Assert.Equal(32, Mascara("u1", "Recibos"))

        ' Reloading must tick exactly the cells saved as 18: Agregar and Ejecutar on Altas, and
        ' nothing on Recibos.
        formulario.ButtonConfigurarPermisos.PerformClick()
        Assert.Equal(True, grid.Item("Agregar", 0).Value)
        Assert.Equal(True, grid.Item("Ejecutar", 0).Value)
        Assert.NotEqual(True, grid.Item("Editar", 0).Value)
        Assert.NotEqual(True, grid.Item("Imprimir", 0).Value)
        Assert.NotEqual(True, grid.Item("Eliminar", 0).Value)
        Assert.NotEqual(True, grid.Item("Agregar", 1).Value)

        '"Todos" escribe a cada usuario del grupo.
        Elegir(formulario.ComboBoxPermisoUsuarios, "Todos")
        formulario.Button9.PerformClick()
        formulario.Button17.PerformClick()
        For Each usuario As String In {"u1", "u2"}
            Assert.Equal(31, Mascara(usuario, "Altas"))
            Assert.Equal(31, Mascara(usuario, "Recibos"))
        Next
        Dim estados As DataTable = administracion.GetComponenteEstadoSistema("idUsuario", "u1", Conexion()).Tables(0)
        Assert.Equal({"Nomina,Altas,11111", "Nomina,Recibos,11111"}, estados.Rows.Cast(Of DataRow)().Select(Function(r) r("Sistema") & "," & r("Componente") & "," & r("Habilitado")).OrderBy(Function(t) t))

        'Sin servidor no se guarda nada, y así se avisa.
        formulario.getInstancia(SinServidor())
        formulario.Button17.PerformClick()
        Assert.Equal("Los datos no fueron guardados correctamente vuelva a intentarlo", mensajes.Textos.Last())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
