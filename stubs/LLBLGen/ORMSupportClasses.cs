// Stand-in for LLBLGen Pro's runtime (SD.LLBLGen.Pro.ORMSupportClasses), which no registry serves
// here. It holds only the members that the JalroZa profiler and its example call.
using System.Data;

namespace SD.LLBLGen.Pro.ORMSupportClasses
{
    /// <summary>A query that returns rows.</summary>
    public interface IRetrievalQuery
    {
        IDbConnection Connection { get; }
        IDbCommand Command { get; }
    }

    /// <summary>A query that changes data and returns no rows.</summary>
    public interface IActionQuery
    {
        IDbConnection Connection { get; }
        IDbCommand Command { get; }
    }

    /// <summary>The adapter that runs the queries; the profiler only passes it on.</summary>
    public abstract class DataAccessAdapterBase
    {
    }

    /// <summary>A command to run, with the connection it runs on.</summary>
    public abstract class Query
    {
        protected Query(IDbCommand command)
        {
            Command = command;
        }

        public IDbConnection Connection { get { return Command.Connection; } }
        public IDbCommand Command { get; private set; }
    }

    public class RetrievalQuery : Query, IRetrievalQuery
    {
        public RetrievalQuery(IDbCommand command) : base(command) { }
    }

    public class ActionQuery : Query, IActionQuery
    {
        public ActionQuery(IDbCommand command) : base(command) { }
    }
}
