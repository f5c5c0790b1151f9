''' <summary>
''' Walks Form1's user screens in one ordered test: create, update, list all, list by group, then
''' delete. Each step is checked by the message title recorded in mensajes and by reading Usuario
''' directly. Every later step works on the user ana created earlier, so the steps cannot be
''' reordered or run alone. The groups, system and components the test needs are seeded through
''' Administracion rather than the form.
''' </summary>
Public Class UsuariosTests
    Implements IDisposable

    Private ReadOnly mensajes As New Mensajes

    <Fact>
    Public Sub Altas_actualizacion_vistas_y_bajas_de_usuarios()
        Dim formulario As Admin.Form1 = Abrir()
        Dim administracion As New Admin.Administracion()
        administracion.InsertarGrupo("Soporte", "", "0", 0, Conexion())

        'Altas: la pestaña Usuarios abre el alta.
        Pulsar(formulario, "Usuarios")
        Assert.True(formulario.GroupBoxAltasUsuarios.Visible)
        formulario.InputUsuario.Text = "ana"
        formulario.InputPassword.Text = "uno"
        formulario.InputRePassword.Text = "dos"
        ' Mismatched passwords must be rejected first. A second click is then expected to report
        ' incomplete data, so the test refills both boxes and picks a group before the save
        ' succeeds.
        formulario.ButtonAceptarAltaUsuario.PerformClick()
        Assert.Equal("Validación de Contraseña", mensajes.Ultimo())
        formulario.ButtonAceptarAltaUsuario.PerformClick()
        Assert.Equal("Datos Incompletos", mensajes.Ultimo())
        formulario.InputPassword.Text = "uno"
        formulario.InputRePassword.Text = "uno"
        Elegir(formulario.ComboBoxGrupoUsuario, "Administracion")
        formulario.ButtonAceptarAltaUsuario.PerformClick()
        Assert.Equal("Alta de Usuario", mensajes.Ultimo())
        ' The password must be read back from Usuario exactly as typed.
        Assert.Equal("uno", Tabla("select Pasword from Usuario where idUsuario='ana'").Rows(0)(0))

        'Actualizar: contraseña dos veces y grupo.
        Pulsar(formulario, "RibbonButton1")
        Elegir(formulario.ComboBoxActualizarUsuario, "ana")
        Elegir(formulario.ComboBoxActualizarGrupo, "Soporte")
        formulario.TextBoxActualizarPassword.Text = "tres"
        formulario.TextBoxActualizarRePassword.Text = "tres"
        ' With both boxes matching, the save must move ana to Soporte and replace her password
        ' with tres.
        formulario.ButtonAceptarActualizarUsuario.PerformClick()
        Assert.Equal("Actualización de Usuario", mensajes.Ultimo())
        Dim usuario As DataRow = Tabla("select * from Usuario where idUsuario='ana'").Rows(0)
        Assert.Equal("tres", usuario("Pasword"))
        Assert.Equal("Soporte", usuario("Grupo_idGrupo"))

        'Ver Todos y Ver x Grupos
        Pulsar(formulario, "RibbonButton2")
        Assert.Contains("ana", Columna(formulario.C1TrueDBGridVistaUsuarios, "Usuario"))
        Pulsar(formulario, "RibbonButton3")
        Elegir(formulario.ComboBoxVistaxGruposUsuario, "Soporte")
        ' Filtering by Soporte must list ana alone.
        Assert.Equal({"ana"}, Columna(formulario.C1TrueDBGridVistaUsuariosxGrupo, "Usuario"))

        'Bajas: el Administrador no se borra; otro usuario se borra con sus permisos.
        administracion.InsertarSistema("Inventario", "", Conexion())
        administracion.InsertarComponentes(New ArrayList From {"Inventario", "Entradas"}, "Inventario", Conexion())
        ' Mask 31 on Entradas gives ana a permission row, and deleting her must remove that row
        ' along with the user.
        Assert.True(administracion.InsertarUsuariotieneComponente("ana", "Entradas", 31, "Inventario", Conexion()))
        Pulsar(formulario, "Bajas")
        ' Deleting Administrador must be refused with the data-validation message, leaving its row
        ' in Usuario.
        Elegir(formulario.ComboBoxBajaUsuario, "Administrador")
        formulario.ButtonAceptarBajaUsuario.PerformClick()
        Assert.Equal("Validación de Datos", mensajes.Ultimo())
        Assert.Equal(1, Tabla("select * from Usuario where idUsuario='Administrador'").Rows.Count)
        Elegir(formulario.ComboBoxBajaUsuario, "ana")
        formulario.ButtonAceptarBajaUsuario.PerformClick()
        Assert.Equal("Eliminación Satisfactoria", mensajes.Ultimo())
        Assert.Equal(0, Tabla("select * from Usuario where idUsuario='ana'").Rows.Count)
        Assert.Equal(0, Tabla("select * from Usuario_tiene_Componente where Usuario_idUsuario='ana'").Rows.Count)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
