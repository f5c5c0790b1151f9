Imports System.Data.SqlClient

Public Class PermisosEmpresaTests
    Implements IDisposable

    Private ReadOnly mensajes As New Mensajes

    ''' <summary>
    ''' Inserts a company straight into Empresa under system Caja, using parameters rather than the
    ''' form.
    ''' </summary>
    Private Sub AgregarEmpresa(ByVal nombre As String, ByVal descripcion As String)
        Using conexion As New SqlConnection(Ayudante.Conexion())
            conexion.Open()
            Dim comando As New SqlCommand("INSERT INTO Empresa (NombreEmpresa, Sistema_idSistema, Descripcion) VALUES (@nombre, @sistema, @descripcion)", conexion)
            comando.Parameters.AddWithValue("@nombre", nombre)
            comando.Parameters.AddWithValue("@sistema", "Caja")
            comando.Parameters.AddWithValue("@descripcion", descripcion)
            comando.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns one user's permission row for a company, with its state mask and branch number.
    ''' Rows(0) throws when that row is missing, failing the test at that point.
    ''' </summary>
    Private Function Permiso(ByVal usuario As String, ByVal empresa As String) As DataRow
        Return Tabla("select Estado_idEstado, NSUCURSALEMP from Usuario_tiene_Empresa where Usuario_idUsuario='" & usuario & _
                     "' and Empresa_NombreEmpresa='" & empresa & "'").Rows(0)
    End Function

    <Fact>
    Public Sub Configura_guarda_y_recarga_los_permisos_por_empresa()
        Dim formulario As Admin.Form1 = Abrir()
        Dim administracion As New Admin.Administracion()
        ' The group is created with "1" and 1. The screen must therefore show 1 and tick the
        ' branch check box. Only Norte and Sur, whose descriptions start with 1-, are listed;
        ' Otra, with 2-, is not.
        administracion.InsertarGrupo("Tiendas", "", "1", 1, Conexion())
        administracion.InsertarUsuario("t1", "x", "Tiendas", Conexion())
        administracion.InsertarUsuario("t2", "x", "Tiendas", Conexion())
        administracion.InsertarSistema("Caja", "", Conexion())
        AgregarEmpresa("Norte", "1-Norte")
        AgregarEmpresa("Sur", "1-Sur")
        AgregarEmpresa("Otra", "2-Otra")

        Pulsar(formulario, "Permisos", "RibbonButton41")
        Assert.True(formulario.GroupBoxPermisosEmpresa.Visible)
        Elegir(formulario.cmbGrupoE, "Tiendas")
        Assert.Equal("1", formulario.lblSucursalGpo.Text)
        Assert.True(formulario.chkSiSucursalesEmp.Checked)
        Elegir(formulario.cmbUsuarioE, "t1")
        Elegir(formulario.cmbSistemaE, "Caja")
        formulario.cmdConfiguraE.PerformClick()
        Dim grid As DataGridView = formulario.dgvPEmpresa
        Assert.Equal({"Norte", "Sur"}, Columna(grid, "Empresa"))
        Assert.True(grid.Columns("Sucursal").Visible)

        ' Ticking Ejecutar stores mask 2, and the branch cell value 4 goes to NSUCURSALEMP. The
        ' untouched Sur row is still written, as 32 with a null branch.
        grid.Item("Ejecutar", 0).Value = True
        grid.Item("Sucursal", 0).Value = 4
        formulario.cmdGuardar.PerformClick()
        Assert.Equal("Los datos fueron guardados satisfactoriamente", mensajes.Textos.Last())
        Assert.Equal(2, Permiso("t1", "Norte")("Estado_idEstado"))
        Assert.Equal(4, Permiso("t1", "Norte")("NSUCURSALEMP"))
        Assert.Equal(32, Permiso("t1", "Sur")("Estado_idEstado"))
        Assert.Equal(DBNull.Value, Permiso("t1", "Sur")("NSUCURSALEMP"))

        ' Reloading must restore the tick and the branch number. The branch is compared through
        ' ToString, so it passes whether the cell holds text or a number.
        formulario.cmdConfiguraE.PerformClick()
        Assert.Equal(True, grid.Item("Ejecutar", 0).Value)
        Assert.Equal("4", grid.Item("Sucursal", 0).Value.ToString())
        Assert.NotEqual(True, grid.Item("Ejecutar", 1).Value)

        '"Todos" con seleccionar todo: Visualizar (2) para cada usuario del grupo.
        Elegir(formulario.cmbUsuarioE, "Todos")
        formulario.cmdSelectE.PerformClick()
        formulario.cmdGuardar.PerformClick()
        For Each usuario As String In {"t1", "t2"}
            Assert.Equal(2, Permiso(usuario, "Norte")("Estado_idEstado"))
            Assert.Equal(2, Permiso(usuario, "Sur")("Estado_idEstado"))
        Next

        'Sin servidor no se guarda nada, y así se avisa.
        formulario.getInstancia(SinServidor())
        formulario.cmdGuardar.PerformClick()
        Assert.Equal("Los datos no fueron guardados correctamente vuelva a intentarlo", mensajes.Textos.Last())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
