/*
 * Runs a SQL script on an open connection as separate batches, splitting wherever "GO" plus CRLF
 * appears and executing each non-empty piece in order.
 */
using System;
using System.Data.SqlClient;

namespace DynCube
{
    public sealed class GeneralDataAccess
    {
        public static void ExecuteNonQuery(string sSQL, SqlConnection conn)
        { // useful for commands like CREATE INDEX, CREATE STATS, etc
            foreach (string sSQLSub in sSQL.Split(new string[] { "GO\r\n" }, StringSplitOptions.RemoveEmptyEntries))
            {
                SqlCommand cmd = new SqlCommand(sSQLSub, conn);
                cmd.ExecuteNonQuery();
            }
        }
    }
}
