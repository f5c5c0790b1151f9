Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data.Server
Imports System.Data
Imports System.Data.SqlClient

''' <summary>
''' Server-side sync adapter for dbo.Usuario. It holds the insert, update and delete commands that
''' apply rows and the select that reads rows for download.
''' </summary>
Public Class UsuarioSyncAdapter
    Inherits SyncAdapter

    Sub New()
        Me.InitializeCommands()
        Me.InitializeAdapterProperties()
    End Sub


    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeCommands()

        Me.InsertCommand = New SqlCommand()
        ' Each write command ends with SET @sync_row_count = @@rowcount and declares that
        ' parameter as output, so Sync Framework can read how many rows the statement touched and
        ' treat 0 as not applied.
        Me.InsertCommand.CommandText = "INSERT INTO dbo.Usuario ([idUsuario], [Grupo_idGrupo], [NombreUsuario], [Password_2]) VALUES (@idUsuario, @Grupo_idGrupo, @NombreUsuario, @Password_2) SET @sync_row_count = @@rowcount"
        Me.InsertCommand.CommandType = System.Data.CommandType.Text
        Me.InsertCommand.Parameters.Add(New SqlParameter("@idUsuario", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New SqlParameter("@Grupo_idGrupo", System.Data.SqlDbType.Int))
        Me.InsertCommand.Parameters.Add(New SqlParameter("@NombreUsuario", System.Data.SqlDbType.VarChar))
        Me.InsertCommand.Parameters.Add(New SqlParameter("@Password_2", System.Data.SqlDbType.VarChar))
        Dim usuarioInsertCommandParam As SqlParameter = New SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)
        usuarioInsertCommandParam.Direction = System.Data.ParameterDirection.Output
        Me.InsertCommand.Parameters.Add(usuarioInsertCommandParam)

        Me.DeleteCommand = New SqlCommand()
        ' Rows are matched on idUsuario alone, declared as Int like in the other commands.
        Me.DeleteCommand.CommandText = "DELETE FROM dbo.Usuario WHERE ([idUsuario] = @idUsuario) SET @sync_row_count = @@rowcount"
        Me.DeleteCommand.CommandType = System.Data.CommandType.Text
        Me.DeleteCommand.Parameters.Add(New SqlParameter("@idUsuario", System.Data.SqlDbType.Int))
        Dim usuarioDeleteCommandParam As SqlParameter = New SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)
        usuarioDeleteCommandParam.Direction = System.Data.ParameterDirection.Output
        Me.DeleteCommand.Parameters.Add(usuarioDeleteCommandParam)

        Me.UpdateCommand = New SqlCommand()
        Me.UpdateCommand.CommandText = "UPDATE dbo.Usuario SET [Grupo_idGrupo] = @Grupo_idGrupo, [NombreUsuario] = @Nombr" & _
                                       "eUsuario, [Password_2] = @Password_2 WHERE ([idUsuario] = @idUsuario) SET @sync_" & _
                                       "row_count = @@rowcount"
        Me.UpdateCommand.CommandType = System.Data.CommandType.Text
        ' The parameters are added in a different order from where they appear in the text.
        ' SqlClient binds them by name, so only the names must match.
        Me.UpdateCommand.Parameters.Add(New SqlParameter("@Grupo_idGrupo", System.Data.SqlDbType.Int))
        Me.UpdateCommand.Parameters.Add(New SqlParameter("@NombreUsuario", System.Data.SqlDbType.VarChar))
        Me.UpdateCommand.Parameters.Add(New SqlParameter("@Password_2", System.Data.SqlDbType.VarChar))
        Me.UpdateCommand.Parameters.Add(New SqlParameter("@idUsuario", System.Data.SqlDbType.Int))
        Dim usuarioUpdateCommandParam As SqlParameter = New SqlParameter("@sync_row_count", System.Data.SqlDbType.Int)
        usuarioUpdateCommandParam.Direction = System.Data.ParameterDirection.Output
        Me.UpdateCommand.Parameters.Add(usuarioUpdateCommandParam)

        Me.SelectIncrementalInsertsCommand = New SqlCommand()
        ' Reads the whole table with no change-tracking filter, matching the Snapshot direction
        ' set for the Usuario sync table.
        Me.SelectIncrementalInsertsCommand.CommandText = "SELECT * FROM dbo.Usuario"
        Me.SelectIncrementalInsertsCommand.CommandType = System.Data.CommandType.Text

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeAdapterProperties()
        ' Must equal the table name Usuario used by AdministradorCacheSyncAgent's sync table,
        ' because Sync Framework pairs an adapter with its sync table by this name.
        Me.TableName = "Usuario"
    End Sub

End Class
