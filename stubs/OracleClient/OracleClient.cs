// Stand-in for System.Data.OracleClient, which needs an Oracle server and Oracle's native client.
// It keeps only the members that conOracle calls and hands the work to SQLite (Mono.Data.Sqlite):
// a connect string's Data Source names a SQLite file in the folder that the environment variable
// ZENVAVEX_ORACLE_DIR names (the working directory when unset). Oracle's dictionary views
// USER_TABLES and USER_TAB_COLUMNS are answered from SQLite's own catalogue.
using System.Data.Common;
using System.IO;
using Mono.Data.Sqlite;

namespace System.Data.OracleClient
{
    public sealed class OracleConnection
    {
        internal readonly SqliteConnection Inner;
        private readonly string m_strFile;

        public OracleConnection(string connectionString)
        {
            var builder = new DbConnectionStringBuilder { ConnectionString = connectionString };
            string dataSource = builder.ContainsKey("Data Source") ? builder["Data Source"].ToString() : "";
            string folder = Environment.GetEnvironmentVariable("ZENVAVEX_ORACLE_DIR");
            m_strFile = Path.Combine(string.IsNullOrEmpty(folder) ? Directory.GetCurrentDirectory() : folder, dataSource);
            Inner = new SqliteConnection("Data Source=" + m_strFile);
        }

        public void Open()
        {
            // Oracle refuses an unknown service; SQLite would make a new empty file instead.
            if (!File.Exists(m_strFile))
            {
                throw new InvalidOperationException("ORA-12154: TNS:could not resolve the connect identifier specified");
            }
            Inner.Open();
            using (var cmd = Inner.CreateCommand())
            {
                cmd.CommandText =
                    "CREATE TEMP VIEW USER_TABLES AS SELECT name AS TABLE_NAME FROM sqlite_master" +
                    " WHERE type = 'table' AND name NOT LIKE 'sqlite_%';" +
                    "CREATE TEMP VIEW USER_TAB_COLUMNS AS SELECT t.TABLE_NAME, c.name AS COLUMN_NAME, c.cid + 1 AS COLUMN_ID" +
                    " FROM USER_TABLES t JOIN pragma_table_info(t.TABLE_NAME) c;";
                cmd.ExecuteNonQuery();
            }
        }

        public void Close()
        {
            Inner.Close();
        }

        public OracleTransaction BeginTransaction()
        {
            return new OracleTransaction(Inner.BeginTransaction());
        }
    }

    public sealed class OracleTransaction
    {
        internal readonly SqliteTransaction Inner;

        internal OracleTransaction(SqliteTransaction inner)
        {
            Inner = inner;
        }

        public void Commit()
        {
            Inner.Commit();
        }

        public void Rollback()
        {
            Inner.Rollback();
        }
    }

    public sealed class OracleCommand
    {
        internal readonly SqliteCommand Inner;
        private readonly OracleConnection m_objConnection;

        public OracleCommand(string commandText, OracleConnection connection)
        {
            Inner = new SqliteCommand(commandText, connection.Inner);
            m_objConnection = connection;
        }

        public string CommandText
        {
            get { return Inner.CommandText; }
            set { Inner.CommandText = value; }
        }

        public OracleConnection Connection
        {
            get { return m_objConnection; }
        }

        public OracleTransaction Transaction
        {
            set { Inner.Transaction = value.Inner; }
        }

        public OracleParameterCollection Parameters
        {
            get { return new OracleParameterCollection(Inner.Parameters); }
        }

        public int ExecuteNonQuery()
        {
            return Inner.ExecuteNonQuery();
        }
    }

    public sealed class OracleParameterCollection
    {
        private readonly SqliteParameterCollection m_objInner;

        internal OracleParameterCollection(SqliteParameterCollection inner)
        {
            m_objInner = inner;
        }

        // Oracle binds ":NAME" from the name without its colon; SQLite wants the colon.
        public void AddWithValue(string parameterName, object value)
        {
            m_objInner.AddWithValue(parameterName.StartsWith(":") ? parameterName : ":" + parameterName, value);
        }
    }

    public sealed class OracleDataAdapter
    {
        private readonly SqliteDataAdapter m_objInner;

        public OracleDataAdapter(OracleCommand selectCommand)
        {
            m_objInner = new SqliteDataAdapter(selectCommand.Inner);
        }

        public int Fill(DataSet dataSet)
        {
            return m_objInner.Fill(dataSet);
        }
    }
}
