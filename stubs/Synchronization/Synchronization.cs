// Plain stand-in for Microsoft Sync Framework (Microsoft.Synchronization, .Data, .Data.Server and
// .Data.SqlServerCe), not the real framework: nothing in the project starts a synchronization, so
// these classes only hold the providers, tables, adapters and commands that the project sets.
using System.Collections.ObjectModel;
using System.Data;
using Microsoft.Synchronization.Data;

namespace Microsoft.Synchronization
{
    public class SyncAgent
    {
        public SyncAgent()
        {
            Configuration = new SyncConfiguration();
        }

        public ServerSyncProvider RemoteProvider { get; set; }
        public ClientSyncProvider LocalProvider { get; set; }
        public SyncConfiguration Configuration { get; private set; }
    }
}

namespace Microsoft.Synchronization.Data
{
    /// <summary>
    /// Only Snapshot exists here, while the real enum also has Bidirectional, DownloadOnly and
    /// UploadOnly.
    /// </summary>
    public enum SyncDirection
    {
        Snapshot
    }

    /// <summary>
    /// One value here, out of the several table creation options in the real enum.
    /// </summary>
    public enum TableCreationOption
    {
        UploadExistingOrCreateNewTable
    }

    public abstract class ServerSyncProvider
    {
    }

    public abstract class ClientSyncProvider
    {
    }

    public class SyncConfiguration
    {
        public SyncConfiguration()
        {
            SyncTables = new Collection<SyncTable>();
        }

        public Collection<SyncTable> SyncTables { get; private set; }
    }

    public class SyncTable
    {
        public string TableName { get; set; }
        public SyncDirection SyncDirection { get; set; }
        public TableCreationOption CreationOption { get; set; }
        public SyncGroup SyncGroup { get; set; }
    }

    public class SyncGroup
    {
        public SyncGroup(string groupName)
        {
            GroupName = groupName;
        }

        public string GroupName { get; private set; }
    }
}

namespace Microsoft.Synchronization.Data.Server
{
    public class DbServerSyncProvider : ServerSyncProvider
    {
        public DbServerSyncProvider()
        {
            SyncAdapters = new Collection<SyncAdapter>();
        }

        public IDbConnection Connection { get; set; }
        public Collection<SyncAdapter> SyncAdapters { get; private set; }
        public IDbCommand SelectNewAnchorCommand { get; set; }
    }

    public class SyncAdapter
    {
        public string TableName { get; set; }
        public IDbCommand InsertCommand { get; set; }
        public IDbCommand DeleteCommand { get; set; }
        public IDbCommand UpdateCommand { get; set; }
        public IDbCommand SelectIncrementalInsertsCommand { get; set; }
    }
}

namespace Microsoft.Synchronization.Data.SqlServerCe
{
    public class SqlCeClientSyncProvider : ClientSyncProvider
    {
        public string ConnectionString { get; set; }
    }
}
