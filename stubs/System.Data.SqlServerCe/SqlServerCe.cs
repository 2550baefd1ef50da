// Stand-in for System.Data.SqlServerCe (SQL Server Compact), a native Windows engine that no
// served package runs here. It holds only the members that MassFinder's Form1 calls and hands
// every statement on to SQLite through Mono.Data.Sqlite: the "Data Source" file of the
// connection string is a SQLite database.
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public class SqlCeException : Exception
    {
        public SqlCeException(string message, Exception inner) : base(message, inner) { }
    }

    /// <summary>
    /// Unlike the library's SqlCeConnection, which can be disposed, this class has no Dispose, so
    /// it cannot be used in a using block; Close is the only release.
    /// </summary>
    public class SqlCeConnection
    {
        private readonly string dataSource;
        internal SqliteConnection Sqlite;

        public SqlCeConnection(string connectionString)
        {
            DbConnectionStringBuilder builder = new DbConnectionStringBuilder();
            builder.ConnectionString = connectionString;
            dataSource = (string)builder["Data Source"];
        }

        public ConnectionState State
        {
            get { return Sqlite == null ? ConnectionState.Closed : Sqlite.State; }
        }

        /// <summary>Opens the database file; as with SQL Server Compact, a missing file is an error.</summary>
        public void Open()
        {
            if (!File.Exists(dataSource))
                throw new SqlCeException("The database file cannot be found. [ Data Source = " + dataSource + " ]", null);
            Sqlite = new SqliteConnection("Data Source=" + dataSource);
            try
            {
                Sqlite.Open();
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
        }

        public void Close()
        {
            if (Sqlite != null) Sqlite.Close();
            Sqlite = null;
        }
    }

    public class SqlCeParameter
    {
        public string ParameterName;
        public SqlDbType SqlDbType;
        public object Value;

        /// <summary>The value converted to the parameter's type, as the engine takes it.</summary>
        internal object TypedValue()
        {
            if (Value == null || Value == DBNull.Value) return DBNull.Value;
            switch (SqlDbType)
            {
                case SqlDbType.Float: return Convert.ToDouble(Value);
                case SqlDbType.Int: return Convert.ToInt32(Value);
                default: return Convert.ToString(Value);
            }
        }
    }

    public class SqlCeParameterCollection : List<SqlCeParameter>
    {
        public SqlCeParameter Add(string parameterName, SqlDbType type)
        {
            SqlCeParameter parameter = new SqlCeParameter();
            parameter.ParameterName = parameterName;
            parameter.SqlDbType = type;
            Add(parameter);
            return parameter;
        }
    }

    public class SqlCeCommand
    {
        public SqlCeConnection Connection;
        public string CommandText;
        public readonly SqlCeParameterCollection Parameters = new SqlCeParameterCollection();

        public SqlCeCommand() { }

        public SqlCeCommand(string commandText, SqlCeConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        internal SqliteCommand ToSqlite()
        {
            SqliteCommand command = new SqliteCommand(CommandText, Connection.Sqlite);
            foreach (SqlCeParameter parameter in Parameters)
                command.Parameters.Add(new SqliteParameter(parameter.ParameterName, parameter.TypedValue()));
            return command;
        }

        /// <summary>Runs the statement and returns the number of rows it changed.</summary>
        public int ExecuteNonQuery()
        {
            try
            {
                using (SqliteCommand command = ToSqlite())
                    return command.ExecuteNonQuery();
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
        }
    }

    public class SqlCeDataAdapter
    {
        public SqlCeCommand SelectCommand;

        public SqlCeDataAdapter() { }

        public SqlCeDataAdapter(string selectCommandText, SqlCeConnection connection)
        {
            SelectCommand = new SqlCeCommand(selectCommandText, connection);
        }

        public int Fill(DataTable dataTable)
        {
            return Run(adapter => adapter.Fill(dataTable));
        }

        public int Fill(DataSet dataSet)
        {
            return Run(adapter => adapter.Fill(dataSet));
        }

        private int Run(Func<SqliteDataAdapter, int> fill)
        {
            try
            {
                // The command takes Connection.Sqlite as it stands, which is null before Open and
                // after Close; the library's adapter opens a closed connection for the fill and
                // closes it again, while this stub leaves opening to the caller.
                using (SqliteCommand command = SelectCommand.ToSqlite())
                using (SqliteDataAdapter adapter = new SqliteDataAdapter(command))
                    return fill(adapter);
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
        }
    }
}
