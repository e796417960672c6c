// Stand-in for Devart.Data.SQLite's SQLiteConnection (Devart dotConnect for SQLite), which is not to be had.
// It hands the work to Mono's Mono.Data.Sqlite on the system's libsqlite3. Mono leaves foreign keys off,
// so a connection string with "Foreign Key Constraints=On" switches them on after opening.
using System.Data;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace Devart.Data.SQLite
{
    /// <summary>
    /// BeginTransaction returns Mono.Data.Sqlite's own SqliteTransaction, not the SQLiteTransaction
    /// type of the Devart library, so callers that cast the result to Devart's type get an
    /// InvalidCastException.
    /// </summary>
    public class SQLiteConnection : DbConnection
    {
        internal readonly SqliteConnection Inner = new SqliteConnection();

        public SQLiteConnection()
        {
        }

        public SQLiteConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get { return Inner.ConnectionString; }
            set { Inner.ConnectionString = value; }
        }

        public override string Database => Inner.Database;

        public override string DataSource => Inner.DataSource;

        public override string ServerVersion => Inner.ServerVersion;

        public override ConnectionState State => Inner.State;

        public override void Open()
        {
            Inner.Open();
            var builder = new DbConnectionStringBuilder { ConnectionString = ConnectionString };
            if (builder.TryGetValue("Foreign Key Constraints", out object value) && string.Equals(value as string, "On", System.StringComparison.OrdinalIgnoreCase))
            {
                using (var command = Inner.CreateCommand())
                {
                    command.CommandText = "PRAGMA foreign_keys = ON";
                    command.ExecuteNonQuery();
                }
            }
        }

        public override void Close()
        {
            Inner.Close();
        }

        public override void ChangeDatabase(string databaseName)
        {
            Inner.ChangeDatabase(databaseName);
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel)
        {
            return Inner.BeginTransaction(isolationLevel);
        }

        protected override DbCommand CreateDbCommand()
        {
            return new SQLiteCommand { Connection = this };
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                Inner.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
