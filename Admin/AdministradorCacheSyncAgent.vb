Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data

''' <summary>
''' Sync agent that pairs a server provider with the local Compact cache and synchronises the single
''' Usuario table.
''' </summary>
Public Class AdministradorCacheSyncAgent
    Inherits SyncAgent


    Private _usuarioSyncTable As UsuarioSyncTable


    ''' <summary>
    ''' Providers are set up before the table, and the table is registered in
    ''' Configuration.SyncTables.
    ''' </summary>
    Sub New()

        Me.InitializeSyncProviders()

        Me.InitializeSyncTables()

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property Usuario() As UsuarioSyncTable

        Get
            Return Me._usuarioSyncTable
        End Get

        Set(value As UsuarioSyncTable)

            ' The current table is removed before the new one is added, so the configuration never
            ' holds both the old and the replacement table.
            Me.Configuration.SyncTables.Remove(Me._usuarioSyncTable)

            Me._usuarioSyncTable = value

            Me.Configuration.SyncTables.Add(Me._usuarioSyncTable)

        End Set

    End Property


    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeSyncProviders()

        Me.RemoteProvider = New AdministradorCacheServerSyncProvider()

        Me.LocalProvider = New AdministradorCacheClientSyncProvider()

    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeSyncTables()

        Me._usuarioSyncTable = New UsuarioSyncTable()
        ' The table gets its own sync group, so it synchronises independently of any other group.
        Me._usuarioSyncTable.SyncGroup = New SyncGroup("UsuarioSyncTableSyncGroup")

        Me.Configuration.SyncTables.Add(Me._usuarioSyncTable)

    End Sub


    Public Class UsuarioSyncTable
        Inherits SyncTable

        Public Sub New()

            Me.InitializeTableOptions()

        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitializeTableOptions()

            Me.TableName = "Usuario"

            ' Snapshot direction makes each synchronisation download the whole server table to the
            ' client rather than only changes.
            Me.SyncDirection = Microsoft.Synchronization.Data.SyncDirection.Snapshot

            ' An existing client table is reused if present; otherwise a new one is created.
            Me.CreationOption = Microsoft.Synchronization.Data.TableCreationOption.UploadExistingOrCreateNewTable

        End Sub

    End Class

End Class
