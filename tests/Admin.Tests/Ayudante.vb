Imports System.IO
Imports System.Net
Imports System.Reflection
Imports SqlServerStandIn

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo común de las pruebas de pantalla: el stand-in de SQL Server, la entrada por LoginAdmin,
''' los clics en la cinta y los MessageBox (se cierran solos y se guarda su título).
''' </summary>
Friend Module Ayudante

    Private compartida As String

    ''' <summary>Un stand-in nuevo sobre una carpeta vacía; la configuración del programa apunta a él.</summary>
    Friend Function NuevoServidor() As String
        Dim servidor As New TdsServer(0, Path.Combine(Path.GetTempPath(), "admin-tests-" & Guid.NewGuid().ToString("N")))
        servidor.Start()
        Dim conexion As String = "Data Source=127.0.0.1," & servidor.Port & ";Initial Catalog=Administrador;User ID=sa;Password=standin"
        Admin.My.MySettings.Default("AdministradorConnectionString") = conexion
        Return conexion
    End Function

    ''' <summary>El stand-in que comparten las pruebas de las pantallas.</summary>
    Friend Function Conexion() As String
        If compartida Is Nothing Then compartida = NuevoServidor()
        Admin.My.MySettings.Default("AdministradorConnectionString") = compartida
        Return compartida
    End Function

    ''' <summary>Una conexión a un puerto donde nadie escucha: cada sentencia falla.</summary>
    Friend Function SinServidor() As String
        Dim libre As New Sockets.TcpListener(IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port
        libre.Stop()
        Return "Data Source=127.0.0.1," & puerto & ";Initial Catalog=Administrador;User ID=sa;Password=standin;Connect Timeout=1"
    End Function

    ''' <summary>Escribe la contraseña en LoginAdmin y pulsa Aceptar, como el usuario.</summary>
    Friend Sub Entrar(ByVal password As String)
        Dim login As Admin.LoginAdmin = Admin.My.Forms.LoginAdmin
        login.Show()
        login.TextBoxPassword.Text = password
        login.ButtonAceptar.PerformClick()
        Application.DoEvents()
    End Sub

    Friend Function FormularioAbierto() As Admin.Form1
        Return Application.OpenForms.OfType(Of Admin.Form1)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ''' <summary>Entra con la contraseña del Administrador y regresa Form1.</summary>
    Friend Function Abrir() As Admin.Form1
        Conexion()
        Entrar("Administrador")
        Dim formulario As Admin.Form1 = FormularioAbierto()
        Assert.NotNull(formulario)
        Return formulario
    End Function

    ''' <summary>Pulsa, en orden, las pestañas y botones de la cinta con esos nombres.</summary>
    Friend Sub Pulsar(ByVal formulario As Admin.Form1, ByVal ParamArray nombres() As String)
        For Each nombre As String In nombres
            CType(formulario.C1Ribbon1.Controls.Find(nombre, True)(0), Button).PerformClick()
            Application.DoEvents()
        Next
    End Sub

    Friend Sub Elegir(ByVal combo As ComboBox, ByVal texto As String)
        combo.SelectedIndex = combo.FindStringExact(texto)
        Application.DoEvents()
    End Sub

    Friend Function Columna(ByVal grid As DataGridView, ByVal nombre As String) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(nombre).Value.ToString()).ToList()
    End Function

    Friend Function Tabla(ByVal consulta As String) As DataTable
        Return New BasedeDatos.SqlServer().ExecuteQueryGet(consulta, Conexion()).Tables(0)
    End Function

    ''' <summary>Cierra las ventanas que quedaron abiertas (Form1 cierra también LoginAdmin).</summary>
    Friend Sub CerrarTodo()
        For Each ventana As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ventana.Close()
        Next
        Application.DoEvents()
    End Sub

End Module

''' <summary>Cierra cada MessageBox que se abra y guarda su título.</summary>
Friend Class Mensajes
    Implements IDisposable

    Private WithEvents reloj As New Timer With {.Interval = 50}
    Friend ReadOnly Titulos As New List(Of String)
    Friend ReadOnly Textos As New List(Of String)

    Friend Sub New()
        reloj.Start()
    End Sub

    Private Sub Cerrar(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        For Each ventana As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If ventana.GetType().Name = "MessageBoxForm" Then
                Titulos.Add(ventana.Text)
                Textos.Add(CStr(ventana.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(ventana)))
                ventana.Close()
            End If
        Next
    End Sub

    Friend Function Ultimo() As String
        Return Titulos.LastOrDefault()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        reloj.Dispose()
        CerrarTodo()
    End Sub

End Class
