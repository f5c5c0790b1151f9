Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServerCe

''' <summary>
''' Client-side sync cache on SQL Server Compact. The parameterless constructor reads its connection
''' string from application settings, and the other takes it from the caller.
''' </summary>
Public Class AdministradorCacheClientSyncProvider
    Inherits SqlCeClientSyncProvider

    Public Sub New()
        MyBase.New()

        Me.ConnectionString = My.MySettings.Default.ClientAdministradorConnectionString
    End Sub

    Public Sub New(ByVal connectionString As String)
        MyBase.New()

        Me.ConnectionString = connectionString
    End Sub
End Class
