/*
 * Loads summary metadata through a stored procedure. For each summary row it runs the shared SQL
 * template on the main connection, then starts a worker through the delegate's BeginInvoke. The
 * worker runs the cube's own template on its own connection and, unless factonly is given, updates
 * and processes the cube. Main waits on every worker with EndInvoke. All SQL run is appended to
 * Executed.sql. Any exception, on any thread, is printed and sets a shared flag that turns into
 * exit code 1.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.SqlClient;
using System.Data;
using System.IO;

namespace DynCube
{
    class Program
    {
        private delegate void WorkerThreadHandler(DataRow sum, bool bCreateCube);

        private static bool mbHadEx = false;

        static void Main(string[] args)
        {
            try
            {
                bool bCreateCube = true;
                // Only when exactly two arguments are given is the second checked for "factonly",
                // which skips the cube update and processing.
                if (args.Length == 2) // override default & control whether to create cube or not from command line
                    if (args[1].ToLower().IndexOf("factonly") >= 0)
                        bCreateCube = false;

                Console.WriteLine("Started DynCube at " + DateTime.Now.ToString("d-MMM-yyyy HH:mm:ss"));

                // File.Delete raises no error when the file does not exist.
                File.Delete("Executed.sql"); // get rid of old executed content...
                Dictionary<IAsyncResult, WorkerThreadHandler> dllQueue = new Dictionary<IAsyncResult, WorkerThreadHandler>();

                // top part is synchronous, this means we will not be starting worker
                // threads without the fact table existing

                DataSet ds = new DataSet();

                string SQL = ConfigurationManager.ConnectionStrings["SQL"].ConnectionString;
                using (SqlConnection conn = new SqlConnection(SQL))
                {
                    conn.Open();
                    SqlCommand cmd = new SqlCommand("up_RetrieveAllMetadata", conn);
                    cmd.CommandType = CommandType.StoredProcedure;
                    SqlDataAdapter da = new SqlDataAdapter(cmd);
                    da.Fill(ds);
                    // Links summaries in the first result set to intervals in the second by
                    // SummaryID; PerformSubs reads intervals through this relation name.
                    ds.Relations.Add("SummaryIntervals", ds.Tables[0].Columns["SummaryID"], ds.Tables[1].Columns["SummaryID"]);

                    foreach (DataRow sum in ds.Tables[0].Rows) // for each summary...
                    {
                        string sTemplate = File.ReadAllText("SQLTemplate.Common.sql");
                        // A null definition list means the common template must contain no CUBE
                        // tags.
                        string sSQL = CubeFunctions.PerformSubs(sum, sTemplate, null);

                        AboutToExecuteMessage(sSQL);
                        GeneralDataAccess.ExecuteNonQuery(sSQL, conn);

                        WorkerThreadHandler wth = new WorkerThreadHandler(WorkerThread);
                        // Each result is stored with its own delegate, because EndInvoke has to be
                        // called on the delegate that started the call.
                        IAsyncResult ir=wth.BeginInvoke(sum, bCreateCube, null, null);
                        dllQueue.Add(ir, wth);
                    }
                }

                // wait for our outstanding queue to finish...
                foreach (IAsyncResult ir in dllQueue.Keys)
                {
                    // Blocks until that worker ends; WorkerThread catches its own exceptions, so
                    // worker failures show only through the flag.
                    dllQueue[ir].EndInvoke(ir);
                }

                Console.WriteLine("Ended DynCube at " + DateTime.Now.ToString("d-MMM-yyyy HH:mm:ss"));
            }
            catch (Exception e)
            {
                ExceptionMessage(e);
            }

            // A failure in the main flow or in a worker ends the run with exit code 1.
            if (mbHadEx)
                Environment.ExitCode = 1;
        }

        private static void AboutToExecuteMessage(string sSQL)
        {
            // The main thread and the workers append here at once; the lock keeps each entry whole.
            lock (typeof(Program))
            {
                File.AppendAllText("Executed.sql", "----------------------------------------------------------------" + Environment.NewLine);
                File.AppendAllText("Executed.sql", sSQL);
            }
        }

        /// <summary>
        /// Prints the exception and marks the run as failed.
        /// </summary>
        private static void ExceptionMessage(Exception ex)
        {
            // The lock keeps the four lines of one report together when several threads fail at
            // once.
            lock (typeof(Program))
            {
                Console.WriteLine("BuildCubes encountered exception at " + DateTime.Now.ToString("d-MMM-yyyy HH:mm:ss"));
                Console.WriteLine("  Exception was: " + ex.Message);
                Console.WriteLine("  " + ex.GetType().Name);
                Console.WriteLine("  " + ex.Source);
            }
            // Only ever set to true, and read by Main after all workers have ended.
            mbHadEx = true;
        }

        /// <summary>
        /// Each worker uses its own connection and definition list, and picks its template by cube
        /// name, e.g. CubeName Sales reads "SQLTemplate.Sales.sql".
        /// </summary>
        private static void WorkerThread(DataRow sum, bool bProcCube)
        {
            try
            {
                string sTemplate = File.ReadAllText("SQLTemplate." + sum["CubeName"].ToString() + ".sql");
                CubeDefinitionCollection oCubeInfo = new CubeDefinitionCollection();
                string sSQL = CubeFunctions.PerformSubs(sum, sTemplate, oCubeInfo);

                AboutToExecuteMessage(sSQL);
                string SQL = ConfigurationManager.ConnectionStrings["SQL"].ConnectionString;
                using (SqlConnection conn = new SqlConnection(SQL))
                {
                    conn.Open();
                    GeneralDataAccess.ExecuteNonQuery(sSQL, conn);
                }

                // Reached only if the SQL ran without an exception, since any failure jumps to the
                // catch block.
                if(bProcCube)
                    CubeFunctions.HandleCubeInfo(sum, oCubeInfo);
            }
            catch (Exception error)
            {
                ExceptionMessage(error);
            }
        }
    }
}
