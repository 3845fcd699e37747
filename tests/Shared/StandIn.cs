/// <summary>Test helper: the connection string of the SQL Server stand-in that run-tests.sh starts.</summary>
internal static class StandIn
{
    internal static readonly string ConnectionString =
        System.Environment.GetEnvironmentVariable("STANDIN_CONNECTION") ?? "Data Source=127.0.0.1,1433;Initial Catalog=AdventureWorks;User ID=tests;Password=tests";
}
