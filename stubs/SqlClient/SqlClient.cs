// Stand-in for System.Data.SqlClient as DynCube calls it: no SQL Server runs here, so these
// classes hand on to MySqlConnector and the local MariaDB. Each session uses sql_mode
// 'MSSQL,STRICT_ALL_TABLES', which reads [bracket] names and refuses a value a column cannot
// hold. The file is compiled into DynCube as source (see DynCube.csproj).
using System.Data;
using MySqlConnector;

namespace System.Data.SqlClient
{
    public sealed class SqlConnection : IDisposable
    {
        internal readonly MySqlConnection Connection;

        public SqlConnection(string connectionString)
        {
            Connection = new MySqlConnection(connectionString);
        }

        public void Open()
        {
            Connection.Open();
            using (MySqlCommand mode = new MySqlCommand("SET sql_mode = 'MSSQL,STRICT_ALL_TABLES'", Connection))
                mode.ExecuteNonQuery();
        }

        public void Dispose()
        {
            Connection.Dispose();
        }
    }

    public sealed class SqlCommand
    {
        internal readonly MySqlCommand Command;

        public SqlCommand(string commandText, SqlConnection connection)
        {
            Command = new MySqlCommand(commandText, connection.Connection);
        }

        public CommandType CommandType
        {
            get { return Command.CommandType; }
            set { Command.CommandType = value; }
        }

        public int ExecuteNonQuery()
        {
            return Command.ExecuteNonQuery();
        }
    }

    public sealed class SqlDataAdapter
    {
        readonly SqlCommand command;

        public SqlDataAdapter(SqlCommand selectCommand)
        {
            command = selectCommand;
        }

        // Each result set fills one table: Table, Table1, ...
        public int Fill(DataSet dataSet)
        {
            return new MySqlDataAdapter(command.Command).Fill(dataSet);
        }
    }
}
