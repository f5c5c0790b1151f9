// Stand-in for SQL Server Compact (System.Data.SqlServerCe, not the real engine): the ADO.NET
// classes that the project's table adapters call, handing every command on to SQLite
// (Mono.Data.Sqlite) on the file that the connection string's Data Source names.
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeConnection : DbConnection
    {
        private string connectionString = "";

        public SqlCeConnection()
        {
        }

        public SqlCeConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        internal SqliteConnection Interna { get; private set; }

        public override string ConnectionString
        {
            get { return connectionString; }
            set { connectionString = value ?? ""; }
        }

        public override string DataSource
        {
            get
            {
                var b = new DbConnectionStringBuilder { ConnectionString = connectionString };
                object archivo;
                return b.TryGetValue("Data Source", out archivo) ? (string)archivo : "";
            }
        }

        public override string Database { get { return DataSource; } }
        /// <summary>
        /// A fixed text, where SQL Server Compact reports its engine version.
        /// </summary>
        public override string ServerVersion { get { return "SQLite"; } }

        public override ConnectionState State
        {
            get { return Interna == null ? ConnectionState.Closed : Interna.State; }
        }

        public override void Open()
        {
            // Only the Data Source value reaches SQLite, and every other keyword in the connection
            // string, such as a password, is dropped, whereas SQL Server Compact reads them all.
            Interna = new SqliteConnection("Data Source=" + DataSource);
            Interna.Open();
        }

        public override void Close()
        {
            if (Interna != null)
                Interna.Dispose();
            Interna = null;
        }

        public override void ChangeDatabase(string databaseName)
        {
            throw new NotSupportedException();
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            return new SqlCeTransaction(this, Interna.BeginTransaction());
        }

        protected override DbCommand CreateDbCommand()
        {
            return new SqlCeCommand { Connection = this };
        }
    }

    public sealed class SqlCeTransaction : DbTransaction
    {
        private readonly SqlCeConnection conexion;

        internal SqlCeTransaction(SqlCeConnection conexion, SqliteTransaction interna)
        {
            this.conexion = conexion;
            Interna = interna;
        }

        internal SqliteTransaction Interna { get; private set; }
        protected override DbConnection DbConnection { get { return conexion; } }
        public override IsolationLevel IsolationLevel { get { return Interna.IsolationLevel; } }
        public override void Commit() { Interna.Commit(); }
        public override void Rollback() { Interna.Rollback(); }
    }

    public sealed class SqlCeCommand : DbCommand
    {
        private readonly SqlCeParameterCollection parametros = new SqlCeParameterCollection();

        public override string CommandText { get; set; }
        public override int CommandTimeout { get; set; }
        public override CommandType CommandType { get; set; }
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }
        public new SqlCeConnection Connection { get; set; }
        public new SqlCeTransaction Transaction { get; set; }

        protected override DbConnection DbConnection
        {
            get { return Connection; }
            set { Connection = (SqlCeConnection)value; }
        }

        protected override DbTransaction DbTransaction
        {
            get { return Transaction; }
            set { Transaction = (SqlCeTransaction)value; }
        }

        protected override DbParameterCollection DbParameterCollection { get { return parametros; } }

        private SqliteCommand Preparar()
        {
            var cmd = new SqliteCommand(CommandText, Connection.Interna);
            if (Transaction != null)
                cmd.Transaction = Transaction.Interna;
            // Only name and value are passed on, and DbType, SqlDbType, Size, Precision, Scale and
            // Direction are ignored, so values are not converted to the declared type as SQL
            // Server Compact does.
            foreach (SqlCeParameter p in parametros)
                cmd.Parameters.AddWithValue(p.ParameterName, p.Value ?? DBNull.Value);
            return cmd;
        }

        public override int ExecuteNonQuery()
        {
            using (var cmd = Preparar())
                return cmd.ExecuteNonQuery();
        }

        public override object ExecuteScalar()
        {
            using (var cmd = Preparar())
                return cmd.ExecuteScalar();
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior)
        {
            return Preparar().ExecuteReader(behavior);
        }

        protected override DbParameter CreateDbParameter()
        {
            return new SqlCeParameter();
        }

        public override void Cancel()
        {
        }

        /// <summary>
        /// Does nothing here, while SQL Server Compact compiles the command on the data source.
        /// </summary>
        public override void Prepare()
        {
        }
    }

    public sealed class SqlCeParameter : DbParameter
    {
        public SqlCeParameter()
        {
        }

        public SqlCeParameter(string parameterName, SqlDbType dbType, int size, ParameterDirection direction, bool isNullable,
                              byte precision, byte scale, string sourceColumn, DataRowVersion sourceVersion, object value)
        {
            ParameterName = parameterName;
            SqlDbType = dbType;
            Size = size;
            Direction = direction;
            IsNullable = isNullable;
            Precision = precision;
            Scale = scale;
            SourceColumn = sourceColumn;
            SourceVersion = sourceVersion;
            Value = value;
        }

        /// <summary>
        /// Setting it leaves DbType unchanged here, while in SQL Server Compact the two properties
        /// follow each other.
        /// </summary>
        public SqlDbType SqlDbType { get; set; }
        public override DbType DbType { get; set; }
        public override ParameterDirection Direction { get; set; }
        public override bool IsNullable { get; set; }
        public override string ParameterName { get; set; }
        public override int Size { get; set; }
        public override string SourceColumn { get; set; }
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; }
        public override object Value { get; set; }

        public override void ResetDbType()
        {
            DbType = DbType.Object;
        }
    }

    public sealed class SqlCeParameterCollection : DbParameterCollection
    {
        private readonly List<SqlCeParameter> lista = new List<SqlCeParameter>();

        public override int Count { get { return lista.Count; } }
        public override object SyncRoot { get { return lista; } }

        public override int Add(object value)
        {
            lista.Add((SqlCeParameter)value);
            return lista.Count - 1;
        }

        public override void AddRange(Array values)
        {
            foreach (var v in values)
                Add(v);
        }

        public override void Clear() { lista.Clear(); }
        public override bool Contains(object value) { return lista.Contains((SqlCeParameter)value); }
        public override bool Contains(string value) { return IndexOf(value) >= 0; }
        public override void CopyTo(Array array, int index) { ((ICollection)lista).CopyTo(array, index); }
        public override IEnumerator GetEnumerator() { return lista.GetEnumerator(); }
        public override int IndexOf(object value) { return lista.IndexOf((SqlCeParameter)value); }
        public override int IndexOf(string parameterName) { return lista.FindIndex(p => p.ParameterName == parameterName); }
        public override void Insert(int index, object value) { lista.Insert(index, (SqlCeParameter)value); }
        public override void Remove(object value) { lista.Remove((SqlCeParameter)value); }
        public override void RemoveAt(int index) { lista.RemoveAt(index); }
        public override void RemoveAt(string parameterName) { lista.RemoveAt(IndexOf(parameterName)); }
        protected override DbParameter GetParameter(int index) { return lista[index]; }
        protected override DbParameter GetParameter(string parameterName) { return lista[IndexOf(parameterName)]; }
        protected override void SetParameter(int index, DbParameter value) { lista[index] = (SqlCeParameter)value; }
        protected override void SetParameter(string parameterName, DbParameter value) { lista[IndexOf(parameterName)] = (SqlCeParameter)value; }
    }

    /// <summary>
    /// Only what DbDataAdapter itself offers, without the real class's constructors that take a
    /// command or connection or its typed command properties.
    /// </summary>
    public sealed class SqlCeDataAdapter : DbDataAdapter
    {
    }
}
