''' <summary>
''' Drives Form1's group screens as a user would: it signs in through LoginAdmin, clicks ribbon tabs
''' and buttons, fills controls and presses the action buttons. Each step is checked in two ways: by
''' the title of the message box that Mensajes closes and records, and by querying the Grupo table
''' over the shared connection. The steps stay in one method because each relies on the previous
''' one: the update and the deletion act on the group the insert created.
''' </summary>
Public Class GruposTests
    Implements IDisposable

    ''' <summary>
    ''' Created with the test instance, so its timer is already running when a click opens a modal
    ''' message box and can close it for the test to continue.
    ''' </summary>
    Private ReadOnly mensajes As New Mensajes

    <Fact>
    Public Sub Altas_bajas_actualizacion_y_vista_de_grupos()
        Dim formulario As Admin.Form1 = Abrir()

        'Altas: la pestaña Grupos abre el alta.
        Pulsar(formulario, "RibbonTab1")
        Assert.True(formulario.GroupBoxAltaGrupo.Visible)
        Assert.False(formulario.C1TrueDBGrid1.Columns(2).Visible)
        Assert.False(formulario.C1TrueDBGrid1.Columns(3).Visible)
        formulario.Button2.PerformClick()
        ' Saving with empty fields must show the incomplete-data message before any row is
        ' written.
        Assert.Equal("Datos Incompletos", mensajes.Ultimo())
        formulario.TextBoxNombreGrupo.Text = "Ventas"
        formulario.TextBox1.Text = "Grupo de ventas"
        formulario.txtIdEmprGrupo.Text = "7"
        formulario.chkSiSucursales.Checked = True
        formulario.Button2.PerformClick()
        Assert.Equal("Alta de Grupo", mensajes.Ultimo())
        Dim grupo As DataRow = Tabla("select * from Grupo where idGrupo='Ventas'").Rows(0)
        Assert.Equal("Grupo de ventas", grupo("Descripcion"))
        Assert.Equal(7, grupo("IdentEmpresas"))
        Assert.Equal(1, grupo("ManejaSucursales"))
        Assert.Contains("Ventas", Columna(formulario.C1TrueDBGrid1, "idGrupo"))

        'Actualizar
        Pulsar(formulario, "RibbonButton12")
        Elegir(formulario.ComboBoxActualizaGrupo, "Ventas")
        formulario.TextBoxActualizaGrupo.Text = "Ventas y cobranza"
        formulario.txtIdEmprGrupoA.Text = "9"
        formulario.Button6.PerformClick()
        Assert.Equal("Actualización de Grupo", mensajes.Ultimo())
        grupo = Tabla("select * from Grupo where idGrupo='Ventas'").Rows(0)
        Assert.Equal("Ventas y cobranza", grupo("Descripcion"))
        Assert.Equal(9, grupo("IdentEmpresas"))
        ' The update screen has no branches check box, so the stored flag goes from 1 to 0.
        Assert.Equal(0, grupo("ManejaSucursales"))

        'Bajas: un grupo con usuarios no se borra; uno vacío sí.
        Pulsar(formulario, "Bajas2")
        Elegir(formulario.ComboBoxBajaGrupo, "Administracion")
        formulario.Button4.PerformClick()
        Assert.Equal("Eliminación fallida", mensajes.Ultimo())
        Elegir(formulario.ComboBoxBajaGrupo, "Ventas")
        formulario.Button4.PerformClick()
        Assert.Equal("Eliminación Satisfactoria", mensajes.Ultimo())
        Assert.Equal(0, Tabla("select * from Grupo where idGrupo='Ventas'").Rows.Count)

        'Ver
        Pulsar(formulario, "RibbonButton6")
        Assert.True(formulario.GroupBoxVistaGrupos.Visible)
        ' The grid's row count is compared with a fresh query, so the view must show every Grupo
        ' row left after the deletion.
        Assert.Equal(Tabla("select * from Grupo").Rows.Count, formulario.C1TrueDBGrid1.Rows.Count)
    End Sub

    ''' <summary>
    ''' Disposing Mensajes stops its timer and closes every open window, so the next test does not
    ''' find this test's Form1.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
