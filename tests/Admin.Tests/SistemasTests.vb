Imports System.IO

Public Class SistemasTests
    Implements IDisposable

    Private ReadOnly mensajes As New Mensajes

    ''' <summary>
    ''' Writes the lines to a new temporary file and returns its path. The form reads that file as a
    ''' system definition.
    ''' </summary>
    Private Function Archivo(ByVal ParamArray lineas() As String) As String
        Dim ruta As String = Path.GetTempFileName()
        File.WriteAllLines(ruta, lineas)
        Return ruta
    End Function

    ''' <summary>
    ''' Returns one system's component names, sorted so that comparisons do not depend on insertion
    ''' order.
    ''' </summary>
    Private Function Componentes(ByVal sistema As String) As List(Of String)
        Return Tabla("select NombreComponente from Componente where Sistema_idSistema='" & sistema & "' order by NombreComponente").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToList()
    End Function

    <Fact>
    Public Sub Altas_actualizacion_bajas_y_vista_de_sistemas()
        Dim formulario As Admin.Form1 = Abrir()
        Dim administracion As New Admin.Administracion()

        'Altas: la primera línea del archivo es el sistema, las demás sus componentes.
        Pulsar(formulario, "Sistemas")
        Assert.True(formulario.GroupBoxAltaSistema.Visible)
        formulario.TextBoxAltaSistema.Text = Archivo("Contabilidad", "Polizas", "Reportes")
        formulario.TextBox2.Text = "Sistema contable"
        ' Saving must create the system with its description and one component for each remaining
        ' line, then report through the component-validation message.
        formulario.Button8.PerformClick()
        Assert.Equal("Validación de Componentes", mensajes.Ultimo())
        Assert.Equal("Sistema contable", Tabla("select Descripcion from Sistema where idSistema='Contabilidad'").Rows(0)(0))
        Assert.Equal({"Polizas", "Reportes"}, Componentes("Contabilidad"))

        'Actualizar: nueva descripción y los componentes nuevos del archivo.
        Pulsar(formulario, "RibbonButton7")
        Elegir(formulario.ComboBox4, "Contabilidad")
        formulario.TextBox3.Text = "Contabilidad general"
        ' The new file repeats the existing components and adds Balances. Only the addition must
        ' appear, giving three sorted names with no duplicates.
        formulario.TextBox4.Text = Archivo("Contabilidad", "Polizas", "Reportes", "Balances")
        formulario.Button18.PerformClick()
        Assert.Equal("Actualización de Componentes", mensajes.Ultimo())
        Assert.Equal("Contabilidad general", Tabla("select Descripcion from Sistema where idSistema='Contabilidad'").Rows(0)(0))
        Assert.Equal({"Balances", "Polizas", "Reportes"}, Componentes("Contabilidad"))

        'Bajas: no mientras un usuario tenga permisos en el sistema; si no, con sus componentes.
        Assert.True(administracion.InsertarUsuariotieneComponente("Administrador", "Polizas", 2, "Contabilidad", Conexion()))
        administracion.InsertarSistema("Temporal", "", Conexion())
        administracion.InsertarComponentes(New ArrayList From {"Temporal", "Captura"}, "Temporal", Conexion())
        Pulsar(formulario, "Bajas1")
        Elegir(formulario.ComboBoxBajaSistema, "Contabilidad")
        formulario.Button12.PerformClick()
        Assert.Equal("Eliminación Incorrecta", mensajes.Ultimo())
        Assert.Equal(3, Componentes("Contabilidad").Count)
        ' Temporal has no permissions, so deleting it must also remove its Captura component.
        Elegir(formulario.ComboBoxBajaSistema, "Temporal")
        formulario.Button12.PerformClick()
        Assert.Equal("Eliminación Satisfactoria", mensajes.Ultimo())
        Assert.Equal(0, Tabla("select * from Sistema where idSistema='Temporal'").Rows.Count)
        Assert.Empty(Componentes("Temporal"))

        'Ver
        Pulsar(formulario, "RibbonButton21")
        Assert.Contains("Contabilidad", Columna(formulario.C1TrueDBGridVistaSistemas, "idSistema"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mensajes.Dispose()
    End Sub

End Class
