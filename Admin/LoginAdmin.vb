Imports System.Data.SqlClient

Public Class LoginAdmin

    Dim objAdministracion As Administracion = New Administracion

    ''' <summary>
    ''' Crea la base Administrador en el primer arranque (crearBD en master, luego construirBD),
    ''' la actualiza en cada arranque y abre Form1 sólo con la contraseña del Administrador.
    ''' </summary>
    Private Sub ButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAceptar.Click
        Dim conexion As String = My.Settings.AdministradorConnectionString
        Dim conexionMaster As New SqlConnectionStringBuilder(conexion)
        conexionMaster.InitialCatalog = "master"

        If objAdministracion.crearBD(conexionMaster.ConnectionString) = True Then
            objAdministracion.construirBD(conexion)
        End If
        objAdministracion.ActualizarBD(conexion)

        If objAdministracion.accesoAdmin(TextBoxPassword.Text, conexion) = True Then
            Form1.getInstancia(conexion)
            Form1.Show()
            Me.Hide()
        Else
            MessageBox.Show("La contraseña del Administrador no es correcta", "Validación de Acceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBoxPassword.Clear()
            TextBoxPassword.Focus()
        End If
    End Sub

    Private Sub ButtonCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class
