' Sets up a server-side sync provider that works against SQL Server through one connection,
' registers a single adapter for user data, and supplies the command that produces each new sync
' anchor. Both constructors run the same three initialization steps in the same order. The
' parameterless one reads its connection string from application settings.
Imports Microsoft.Synchronization.Data.Server

Public Class AdministradorCacheServerSyncProvider
    Inherits DbServerSyncProvider

    Sub New()
        Dim connString As String = My.Settings.AdministradorConnectionString
        InitializeConnection(connString)
        InitializeSyncAdapters()
        InitializeNewAnchorCommand()
    End Sub

    Sub New(ByVal connectionString As String)
        InitializeConnection(connectionString)
        InitializeSyncAdapters()
        InitializeNewAnchorCommand()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeConnection(ByVal connectionString As String)
        Me.Connection = New SqlClient.SqlConnection(connectionString)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeSyncAdapters()
        Me._usuarioSyncAdapter = New UsuarioSyncAdapter()
        ' Adding the adapter to SyncAdapters is what puts this table into synchronization; the
        ' field only keeps a typed reference to it.
        Me.SyncAdapters.Add(Me._usuarioSyncAdapter)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitializeNewAnchorCommand()
        MyBase.SelectNewAnchorCommand = New System.Data.SqlClient.SqlCommand()
        ' The anchor is the server's current UTC time, so it does not depend on the server's time
        ' zone.
        MyBase.SelectNewAnchorCommand.CommandText = _
            "Select @sync_new_received_anchor = GETUTCDATE()"
        MyBase.SelectNewAnchorCommand.CommandType = System.Data.CommandType.Text
        Dim workParam As New System.Data.SqlClient.SqlParameter( _
            "@sync_new_received_anchor", _
            System.Data.SqlDbType.DateTime)
        ' The direction must be Output so the value can be read back after the command runs.
        workParam.Direction = System.Data.ParameterDirection.Output
        MyBase.SelectNewAnchorCommand.Parameters.Add(workParam)
    End Sub

    Private _usuarioSyncAdapter As UsuarioSyncAdapter

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Property UsuarioSyncAdapter() As UsuarioSyncAdapter
        Get
            Return Me._usuarioSyncAdapter
        End Get
        Set(ByVal value As UsuarioSyncAdapter)
            Me._usuarioSyncAdapter = value
        End Set
    End Property

End Class
