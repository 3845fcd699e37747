/*
 * Opens a SQL Server connection from the first argument and runs a parameterized SELECT and then
 * an UPDATE, each between the profiler's BeforeExecute and AfterExecute calls. The profiler is
 * told of the open before the queries and of the closing around Close. Profile frames go to the
 * folder in the second argument, or under Documents when it is absent.
 */
using System;
using System.Data.SqlClient;
using System.IO;
using JalroZa;
using SD.LLBLGen.Pro.ORMSupportClasses;

namespace JalroZa.Example
{
    /// <summary>
    /// Plays an LLBLGen Pro adapter's part around a SELECT and an UPDATE, profiled by JalroZa.
    /// Usage: JalroZa.Example.exe "connection string" [output folder]
    /// </summary>
    static class Program
    {
        static void Main(string[] args)
        {
            string outputPath = args.Length > 1 ? args[1] : null;
            using (var profiler = new QueryProfiler(outputPath, null, ExecutionPlanMode.None, false))
            using (var connection = new SqlConnection(args[0]))
            {
                connection.Open();
                profiler.ConnectionOpened();

                var select = new SqlCommand("SELECT [EmployeeID], [Title], [VacationHours] FROM [HumanResources].[Employee] WHERE [EmployeeID] = @id", connection);
                select.Parameters.AddWithValue("@id", 10);
                // This is called before executing, so that the hooks for statement completion and
                // info messages catch this run's statistics.
                profiler.BeforeExecute(new RetrievalQuery(select), null, null);
                using (var reader = select.ExecuteReader())
                    while (reader.Read())
                        Console.WriteLine("Employee {0}: {1}, {2} vacation hours", reader[0], reader[1], reader[2]);
                profiler.AfterExecute();

                var update = new SqlCommand("UPDATE [HumanResources].[Employee] SET [VacationHours] = [VacationHours] + 1 WHERE [EmployeeID] = @id", connection);
                update.Parameters.AddWithValue("@id", 10);
                // As an action query, the UPDATE is never re-run to fill in missing statistics.
                profiler.BeforeExecute(new ActionQuery(update), null, null);
                Console.WriteLine("Updated {0} row(s)", update.ExecuteNonQuery());
                profiler.AfterExecute();

                // Statistics are switched off here, while the connection is still open.
                profiler.ConnectionClosing();
                connection.Close();
                profiler.ConnectionClosed();
            }
            Console.WriteLine("Frames written to " + (outputPath ?? Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "LLBLGenProfiler")));
        }
    }
}
