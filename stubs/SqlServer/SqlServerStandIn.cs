// Stand-in for Microsoft SQL Server and its ADO.NET provider (System.Data.SqlClient):
// a DbProviderFactory whose commands rewrite the few T-SQL forms PostgreSQL can't parse
// (TOP (n), [name], char(n)) and hand everything else to PostgreSQL through Npgsql.
using System;
using System.Data;
using System.Data.Common;
using Npgsql;

namespace SqlServerStandIn
{
    public sealed class SqlServerStandInFactory : DbProviderFactory
    {
        public static readonly SqlServerStandInFactory Instance = new SqlServerStandInFactory();
        public override DbConnection CreateConnection() => new StandInConnection();
        public override DbCommand CreateCommand() => new StandInCommand();
        public override DbDataAdapter CreateDataAdapter() => new StandInDataAdapter();
        /// <summary>
        /// Parameters are Npgsql's, unlike SqlClientFactory, which gives SqlParameter.
        /// </summary>
        public override DbParameter CreateParameter() => new NpgsqlParameter();
        /// <summary>
        /// A plain DbConnectionStringBuilder, where SqlClient gives a SqlConnectionStringBuilder
        /// that knows and checks its keys.
        /// </summary>
        public override DbConnectionStringBuilder CreateConnectionStringBuilder() => new DbConnectionStringBuilder();
    }

    public sealed class StandInConnection : DbConnection
    {
        internal readonly NpgsqlConnection Inner = new NpgsqlConnection();
        public StandInConnection() { }
        public StandInConnection(string connectionString) { ConnectionString = connectionString; }

        // Takes SQL Server's key names as well as Npgsql's.
        public override string ConnectionString
        {
            // Reads back the translated Npgsql form, not the string as it was set, unlike
            // SqlConnection.
            get => Inner.ConnectionString;
            set => Inner.ConnectionString = Translate(value);
        }
        static string Translate(string cs)
        {
            var src = new DbConnectionStringBuilder { ConnectionString = cs ?? "" };
            var dst = new DbConnectionStringBuilder();
            // Integrated Security, Encrypt, TrustServerCertificate, MultipleActiveResultSets,
            // Persist Security Info and Application Name are dropped here, so unlike SqlConnection
            // they have no effect.
            foreach (string key in src.Keys)
            {
                string k = key.ToLowerInvariant();
                if (k == "data source" || k == "address" || k == "addr") dst["Host"] = src[key];
                else if (k == "initial catalog") dst["Database"] = src[key];
                else if (k == "user id" || k == "uid") dst["Username"] = src[key];
                else if (k == "pwd") dst["Password"] = src[key];
                else if (k == "connect timeout" || k == "connection timeout") dst["Timeout"] = src[key];
                else if (k != "integrated security" && k != "persist security info" && k != "multipleactiveresultsets"
                         && k != "trustservercertificate" && k != "encrypt" && k != "application name") dst[key] = src[key];
            }
            return dst.ConnectionString;
        }
        public override string Database => Inner.Database;
        public override string DataSource => Inner.DataSource;
        public override string ServerVersion => Inner.ServerVersion;
        public override ConnectionState State => Inner.State;
        public override int ConnectionTimeout => Inner.ConnectionTimeout;
        public override void ChangeDatabase(string databaseName) => Inner.ChangeDatabase(databaseName);
        public override void Open() => Inner.Open();
        public override void Close() => Inner.Close();
        protected override DbTransaction BeginDbTransaction(IsolationLevel il) => Inner.BeginTransaction(il);
        protected override DbCommand CreateDbCommand() => new StandInCommand { Connection = this };
        public override DataTable GetSchema() => Inner.GetSchema();
        public override DataTable GetSchema(string collectionName) => Inner.GetSchema(collectionName);
        public override DataTable GetSchema(string collectionName, string[] restrictionValues) => Inner.GetSchema(collectionName, restrictionValues);
        protected override void Dispose(bool disposing) { if (disposing) Inner.Dispose(); base.Dispose(disposing); }
    }

    public sealed class StandInCommand : DbCommand
    {
        readonly NpgsqlCommand inner = new NpgsqlCommand();
        StandInConnection connection;
        public StandInCommand() { }
        public StandInCommand(string commandText, StandInConnection connection) { CommandText = commandText; Connection = connection; }

        public override string CommandText { get; set; } = "";
        public override int CommandTimeout { get => inner.CommandTimeout; set => inner.CommandTimeout = value; }
        public override CommandType CommandType { get => inner.CommandType; set => inner.CommandType = value; }
        public override UpdateRowSource UpdatedRowSource { get => inner.UpdatedRowSource; set => inner.UpdatedRowSource = value; }
        public override bool DesignTimeVisible { get; set; }
        protected override DbConnection DbConnection
        {
            get => connection;
            set { connection = (StandInConnection)value; inner.Connection = connection?.Inner; }
        }
        protected override DbParameterCollection DbParameterCollection => inner.Parameters;
        protected override DbTransaction DbTransaction { get => inner.Transaction; set => inner.Transaction = (NpgsqlTransaction)value; }
        protected override DbParameter CreateDbParameter() => new NpgsqlParameter();
        public override void Cancel() => inner.Cancel();
        public override void Prepare() { Sync(); inner.Prepare(); }

        /// <summary>
        /// Text commands run on PostgreSQL after TSql.Rewrite, so T-SQL it does not rewrite reaches
        /// PostgreSQL as written.
        /// </summary>
        void Sync() => inner.CommandText = CommandType == CommandType.Text ? TSql.Rewrite(CommandText) : CommandText;
        public override int ExecuteNonQuery() { Sync(); return inner.ExecuteNonQuery(); }
        public override object ExecuteScalar() { Sync(); return inner.ExecuteScalar(); }
        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { Sync(); return inner.ExecuteReader(behavior); }
        protected override void Dispose(bool disposing) { if (disposing) inner.Dispose(); base.Dispose(disposing); }
    }

    public sealed class StandInDataAdapter : DbDataAdapter
    {
        public StandInDataAdapter() { }
        public StandInDataAdapter(DbCommand selectCommand) { SelectCommand = selectCommand; }
    }
}
