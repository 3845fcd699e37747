/*
 * Profiles queries that LLBLGen adapters run against SQL Server. Before each execution it copies
 * the command text, formatted parameters and a stack trace into a QueryInformation frame that is
 * created on first use, and turns on statistics io/time on the caller's connection. SQL Server's
 * info messages are then parsed into per-table reads and timings. After execution, statistics
 * still missing are collected by re-running retrieval queries on a separate connection and a plan
 * may be fetched; the filter then decides whether QueryInfoSerializer writes the frame. Calls
 * follow the order BeforeExecute, execution, AfterExecute, and per-query state lives in instance
 * fields.
 */
using System;
using System.Linq;
using System.Text;
using SD.LLBLGen.Pro.ORMSupportClasses;
using System.Diagnostics;
using System.Data.SqlClient;
using System.Data;
using System.Data.SqlTypes;
using System.Xml;
using System.IO;
using System.Reflection;
using System.Security.AccessControl;
using System.IO.Compression;
using System.Runtime.InteropServices;
using System.Security.Principal;
using JalroZa.Filters;
using System.Transactions;

namespace JalroZa
{
    /// <summary>
    /// Tracks one query at a time per instance. The connection, transaction, command and current
    /// frame fields are filled in BeforeExecute and cleared at the end of AfterExecute, while the
    /// trace id, sequence counter and server details last for the instance's lifetime.
    /// </summary>
    public class QueryProfiler : IDisposable
    {
        #region Private fields

        /// <summary>
        /// Generated once in the constructor and stamped on every frame, so all frames logged by
        /// one profiler instance share it.
        /// </summary>
        private Guid _traceID = Guid.Empty;
        /// <summary>
        /// Borrowed from the caller in BeforeExecute and set to null after each query; the profiler
        /// closes it only when it opened it itself (see _connectionOpened).
        /// </summary>
        private SqlConnection _connection;
        /// <summary>
        /// Passed as the transaction of the option commands on the caller's connection; when it is
        /// null and an ambient transaction exists, the separate connections run under a Suppress
        /// TransactionScope.
        /// </summary>
        private SqlTransaction _transaction;
        private SqlCommand _currentCommand;

        /// <summary>
        /// Used to open the separate connections for extra statistics, the actual statement and the
        /// execution plan; an empty value makes plan and statement retrieval skip the database.
        /// </summary>
        private string _connectionString;

        /// <summary>
        /// Holds a value indicating whether the connection options (e.g. IO stats) have been set
        /// </summary>
        private bool _connectionOptionsSet;
        /// <summary>
        /// Holds a value indicating whether the _connection was automatically opened by the profiler
        /// </summary>
        private bool _connectionOpened;
        private string _outputPath;
        private bool _asyncLogging;
        private bool _compressionEnabled;
        /// <summary>
        /// Backing field of CurrentFrame; null means the next access starts a new frame.
        /// </summary>
        private QueryInformation _currentFrame;

        /// <summary>
        /// Added to each new frame when it is created; set through AddCustomProfilerData with
        /// sessionLevel true or through ProfilerSessionCustomData.
        /// </summary>
        private string _profilerSessionCustomData;

        /// <summary>
        /// Kept so the same delegate can later be removed from the connection's Disposed event.
        /// </summary>
        private EventHandler _connectionDisposeHandler;
        /// <summary>
        /// One delegate instance is reused, so the -= in ReleaseConnectionEvents and
        /// GetAdditionalQueryStats removes exactly what += attached.
        /// </summary>
        private SqlInfoMessageEventHandler _messageEventHandler;

        /// <summary>
        /// Server session id read by SetConnectionOptions; copied into each new frame and used in
        /// the DMV query for the session's last statement.
        /// </summary>
        private int _spID;
        private string _dbVersion;
        /// <summary>
        /// Major.minor part of the product version, e.g. 10.50; RetrieveActualSQLStatement needs 9
        /// or more.
        /// </summary>
        private decimal _dbVersionNumber;
        private ProfilerFilter _filter;
        /// <summary>
        /// Set when the filter type carries UsesExecutionPlanDataAttribute, so SerializeFrame
        /// fetches the plan before it asks the filter.
        /// </summary>
        private bool _filterRequiresExecutionPlan;
        /// <summary>
        /// Set when such a filter also implements IExecutionPlanPreAndPostFilter, so a cheap check
        /// can run before the plan is fetched.
        /// </summary>
        private bool _filterHasPrePlanPostPlanEvaluator;
        private ExecutionPlanMode _executionPlanMode;
        private bool _retrieveActualStatement;
        /// <summary>
        /// Source of frame sequence numbers: the first frame gets 0 and each newly created frame
        /// takes the next value.
        /// </summary>
        private int _sequence;

        #endregion

        #region Events

        /// <summary>
        /// Raised with the frame as sender whenever a frame reports a logging error.
        /// </summary>
        public event EventHandler LogError;
        /// <summary>
        /// Handlers can set cancel to true to stop the frame from being written.
        /// </summary>
        public event BeforeSerializingDelegate BeforeSerializing;
        public event AfterSerializingDelegate AfterSerializing;
        public event FilteredOutDelegate FilteredOut;

        #endregion

        #region Constructors & destructors
        
        /// <param name="outputPath">Output path. If this parameter is null, the logfiles will be stored in the LLBLGenProfiler folder below the user's Documents folder</param>
        /// <param name="filter">Filter that decides whether or not a query should be logged.</param>
        public QueryProfiler(string outputPath, ProfilerFilter filter, ExecutionPlanMode executionPlanMode,
                             bool asyncLogging)
        {
            _traceID = Guid.NewGuid();
            if (outputPath != null)
            {
                _outputPath = outputPath;
            }
            else
            {
                _outputPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal),
                                           "LLBLGenProfiler");
            }
            _asyncLogging = asyncLogging;
            // Compression is switched on here and copied into every frame this instance creates.
            _compressionEnabled = true;

            _filter = filter;
            if (_filter != null)
            {
                // Inherited attributes count as well (GetCustomAttributes(true)), so a filter
                // derived from an attributed class is also treated as needing the plan.
                foreach (object attribute in _filter.GetType().GetCustomAttributes(true))
                {
                    if (attribute is UsesExecutionPlanDataAttribute)
                    {
                        _filterRequiresExecutionPlan = true;
                        // A filter that depends on the plan cannot work without plans, so mode
                        // None is rejected at construction rather than at the first query.
                        if (executionPlanMode == ExecutionPlanMode.None)
                        {
                            throw new FilterRequiresExecutionPlanException();
                        }
                        break;
                    }
                }
                if (_filterRequiresExecutionPlan)
                {
                    // The pre/post interface is only checked when the plan is required; for any
                    // other filter, SerializeFrame calls IsValid directly.
                    if (_filter.GetType().GetInterface(typeof(IExecutionPlanPreAndPostFilter).FullName) != null)
                    {
                        _filterHasPrePlanPostPlanEvaluator = true;
                    }
                }
            }
            _executionPlanMode = executionPlanMode;
            _retrieveActualStatement = false;
        }

        /// <summary>
        /// The finalizer only marks the instance as disposed and touches no managed objects.
        /// </summary>
        ~QueryProfiler()
        {
            Dispose(false);
        }

        #endregion

        #region IDisposable Members

        private bool _disposed;

        /// <summary>
        /// Drops the references to the connection, transaction and message handler without closing
        /// the connection or detaching handlers; the caller's connection stays with the caller.
        /// </summary>
        public void Dispose()
        {
            _messageEventHandler = null;
            _connection = null;
            _transaction = null;
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Records the disposed state only; nothing is released here.
        /// </summary>
        private void Dispose(bool disposing)
        {
            if (!_disposed)
            {

            }
            _disposed = true;
        }

        #endregion

        #region Private properties

        internal string OutputPath
        {
            get { return _outputPath; }
            private set { _outputPath = value; }
        }

        /// <summary>
        /// Creates a frame on the first access after a reset, so any member that reads CurrentFrame
        /// can start a new frame. Session-level custom data, session id, server version,
        /// compression flag, trace id and the next sequence number are copied in at that moment, so
        /// later changes to them do not reach frames that already exist.
        /// </summary>
        private QueryInformation CurrentFrame
        {
            get
            {
                if (_currentFrame == null)
                {
                    _currentFrame = new QueryInformation();
                    if (_profilerSessionCustomData != null)
                    {
                        _currentFrame.AddCustomData(_profilerSessionCustomData);
                    }
                    // Frame errors are passed on to this profiler's LogError subscribers through
                    // CurrentFrame_LogError.
                    _currentFrame.LogError += CurrentFrame_LogError;
                    _currentFrame.QueryContext.SessionID = _spID;
                    _currentFrame.QueryContext.DBServerVersion = _dbVersion;
                    _currentFrame.CompressionEnabled = _compressionEnabled;
                    _currentFrame.TraceID = _traceID;
                    // Post-increment: the frame takes the current value and the counter moves on,
                    // e.g. 0 and then 1.
                    _currentFrame.Seq = _sequence++;
                }
                return _currentFrame;
            }
        }

        private void CurrentFrame_LogError(object sender, EventArgs e)
        {
            if (LogError != null)
            {
                LogError(sender, e);
            }
        }

        #endregion

        #region Public methods

        /// <summary>
        /// Has an effect only when an earlier BeforeExecute has set _connection and that connection
        /// is open.
        /// </summary>
        public void ConnectionOpened()
        {
            SetConnectionOptions();
        }

        /// <summary>
        /// Handlers are detached and the statistics options switched off while the connection is
        /// still open, because UnsetConnectionOptions does nothing on a closed connection.
        /// </summary>
        public void ConnectionClosing()
        {
            ReleaseConnectionEvents();
            UnsetConnectionOptions();
        }

        public void ConnectionClosed()
        {
            //No action
        }

        /// <summary>
        /// Action queries are flagged so that GetAdditionalQueryStats never runs them again and
        /// their plans are taken in estimated mode.
        /// </summary>
        public void BeforeExecute(IActionQuery queryToExecute, IDbTransaction localTransaction, DataAccessAdapterBase adapter)
        {
            BeforeExecute(queryToExecute.Connection, queryToExecute.Command, localTransaction, adapter, true);
        }

        /// <summary>
        /// Retrieval queries may be executed again later to collect missing statistics or an actual
        /// plan.
        /// </summary>
        public void BeforeExecute(IRetrievalQuery queryToExecute, IDbTransaction localTransaction, DataAccessAdapterBase adapter)
        {
            BeforeExecute(queryToExecute.Connection, queryToExecute.Command, localTransaction, adapter, false);
        }

        /// <summary>
        /// Prepares the frame for one execution. The connection must be a SqlConnection and the
        /// command a SqlCommand, or NotSupportedException is thrown. A closed connection is opened,
        /// statistics options are enabled, the connection string is captured and handlers are
        /// attached before the command text and parameters are copied into the frame.
        /// </summary>
        private void BeforeExecute(IDbConnection connection, IDbCommand command, IDbTransaction localTransaction, DataAccessAdapterBase adapter, bool actionQuery)
        {
            if (connection is SqlConnection)
            {
                _connection = (SqlConnection)connection;
            }
            else
            {
                throw new NotSupportedException(
                    "The supplied connection is not a SqlConnection. This profiler logger currently support SQL Server databases only.");
            }

            // A transaction of another provider type is ignored, and _transaction keeps its
            // previous value.
            if (localTransaction != null)
            {
              if (localTransaction is SqlTransaction)
              {
                _transaction = (SqlTransaction) localTransaction;
              }
            }


            // Opening here is recorded in _connectionOpened, so AfterExecute closes only
            // connections the profiler opened itself.
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
                _connectionOpened = true;
            }

            // Must come after the open above, because SetConnectionOptions does nothing on a
            // connection that is not open.
            SetConnectionOptions();

            // Captured now, while the connection is live, for the separate connections that are
            // opened after execution.
            _connectionString = GetConnectionString(_connection);

            //Add some event handlers
            _connectionDisposeHandler = new EventHandler(Connection_Disposed);
            // Subscribed again on every call; ReleaseConnectionEvents and Connection_Disposed
            // remove it.
            _connection.Disposed += _connectionDisposeHandler;
            if (_messageEventHandler == null)
                _messageEventHandler = new SqlInfoMessageEventHandler(Connection_InfoMessage);
            // InfoMessage carries the statistics io/time output, which Connection_InfoMessage
            // parses into the current frame.
            _connection.InfoMessage += _messageEventHandler;

            if (command is SqlCommand)
            {
                _currentCommand = (SqlCommand)command;
            }
            else
            {
                throw new NotSupportedException(
                    "The supplied command is not a SqlCommand. This profiler logger currently support SQL Server databases only.");
            }
            // StatementCompleted fires when a statement finishes and stamps the frame's end time
            // through QueryExecutionComplete.
            _currentCommand.StatementCompleted += _currentCommand_StatementCompleted;

            CurrentFrame.SQLQuery.Value = _currentCommand.CommandText;

            // Each parameter becomes one commented line, for example -- @p1: Input Int (Size = 0;
            // Prec = 0; Scale = 0) [5]. GetExecutionPlan later passes these lines to
            // QueryParameterizer.
            foreach (SqlParameter p in _currentCommand.Parameters)
            {
              object val = p.Value;
              // SqlBinary values are written as hex with a 0x prefix, e.g. the bytes 0x0A and 0xFF
              // give 0x0AFF, so they fit on one line.
              if (val is SqlBinary)
              {
                SqlBinary binary = (SqlBinary) val;
                StringBuilder hex = new StringBuilder("0x");
                foreach (byte octet in binary.Value)
                {
                  hex.Append(octet.ToString("X2"));
                }

                val = hex.ToString();
              }

              string param = string.Format("-- {0}: {1} {2} (Size = {3}; Prec = {4}; Scale = {5}) [{6}]",
                p.ParameterName,
                p.Direction.ToString(),
                p.SqlDbType.ToString(),
                p.Size,
                p.Precision,
                p.Scale,
                val);
              CurrentFrame.QueryParams.Add(CurrentFrame.GetCData(param));
            }
            CurrentFrame.StackTrace.Value = StackTrace.RetrieveStackTrace();
            CurrentFrame.IsActionStatement = actionQuery;
        }

        /// <summary>
        /// Marks completion when SqlClient reports a finished statement; repeated calls keep the
        /// first end time.
        /// </summary>
        private void _currentCommand_StatementCompleted(object sender, StatementCompletedEventArgs e)
        {
            QueryExecutionComplete();
        }

        /// <summary>
        /// Timing is completed before the error text is recorded, so a failed query still gets an
        /// end time and becomes ready for serialization.
        /// </summary>
        internal void LogException(Exception ex)
        {
            QueryExecutionComplete();
            CurrentFrame.ErrorMessage = ex.Message;
        }

        #region Db queries

        /// <summary>
        /// Updates the profiler log file after query execution
        /// </summary>
        public void AfterExecute()
        {
            InternalAfterExecute();
        }
       
        /// <summary>
        /// Finishes the current query. Missing compile time, execution time or IO statistics are
        /// filled by running the query again, the frame is serialized, then the connection is
        /// restored and all per-query fields are cleared. Because _currentFrame is nulled in
        /// finally, a frame that was not ready for serialization is dropped and not carried into
        /// the next query.
        /// </summary>
        private void InternalAfterExecute()
        {
          // Statistics that already arrived through InfoMessage during the real execution are not
          // fetched twice; the flags tell GetAdditionalQueryStats which ones are still missing.
          if (CurrentFrame.SQLIOStatistics == null || !CurrentFrame.CompileTime.HasValue || !CurrentFrame.ExecutionTime.HasValue)
            {
              GetAdditionalQueryStats(_currentCommand, _connectionString,
                (!CurrentFrame.CompileTime.HasValue || !CurrentFrame.ExecutionTime.HasValue),
                (CurrentFrame.SQLIOStatistics == null),
                (_executionPlanMode != ExecutionPlanMode.None));                
            }
            SerializeFrame();
            try
            {
                // Events are released and options switched off before closing, because both act
                // only on a connection that is non-null and open.
                ReleaseConnectionEvents();
                UnsetConnectionOptions();
                // A connection the caller opened stays open for the caller.
                if (_connectionOpened)
                {
                    if (_connection.State == ConnectionState.Open)
                        _connection.Close();
                    _connectionOpened = false;
                }
            }
            catch (ObjectDisposedException)
            {
                //Connection may have been already disposed. In this case we suppress the error
            }
            finally
            {
                // Runs even when the connection was already disposed, so the next BeforeExecute
                // always starts from empty per-query state.
                _connection = null;
                _transaction = null;
                _currentFrame = null;
            }
        }

        /// <summary>
        /// Runs a retrieval query again on a new connection to collect statistics the real
        /// execution did not report. Action statements return at once, so inserts, updates and
        /// deletes are never run twice. The rerun's info messages go through Connection_InfoMessage
        /// into the same frame, and with getPlan the actual plan is read from the extra XML result
        /// set. Any exception is caught and ignored, and the frame keeps whatever was collected.
        /// </summary>
        private void GetAdditionalQueryStats(SqlCommand currentCommand, string connectionString, bool getTimings, bool getIOStats, bool getPlan)
        {
            if (CurrentFrame.IsActionStatement)
            {
                return;
            }

            // ts stays null unless a Suppress scope is created below; the finally block disposes
            // it, which restores the ambient transaction.
            TransactionScope ts = null;
            ExecutionPlanMode mode = ExecutionPlanMode.None;
            string errorMsg = null;
            XmlDocument doc = new XmlDocument();
            try
            {
                if (System.Transactions.Transaction.Current != null)
                {
                    if (_transaction == null)
                        ts = new TransactionScope(TransactionScopeOption.Suppress); //to avoid the TransactionScope we're using from being enrolled in the current transaction, we "suppress" the current scope...
                }

                using (SqlConnection getIOStatsConn = new SqlConnection(_connectionString))
                {
                    getIOStatsConn.Open();
                    // ReadUncommitted lets the rerun read without being blocked by locks that
                    // other sessions hold, including the caller's own open transaction on the
                    // original connection.
                    using (SqlTransaction getIOStatsTx = getIOStatsConn.BeginTransaction(System.Data.IsolationLevel.ReadUncommitted))
                    {
                        // Only the missing statistics are switched on; e.g. getIOStats true and
                        // getTimings false gives just "set statistics io on;". The off batch
                        // always switches both off.
                        string setStatsOn = ((getIOStats) ? "set statistics io on;\r\n" : String.Empty) + ((getTimings) ? "set statistics time on;\r\n" : String.Empty);
                        string setStatsOff = "set statistics io off;\r\nset statistics time off;\r\n";
                        bool discardFirstResult = false;
                        // With statistics xml, SQL Server returns the plan as an extra result set
                        // after the data, which is why the first result set is skipped before the
                        // plan is read.
                        if (_executionPlanMode != ExecutionPlanMode.None)
                        {
                            if (getPlan)
                            {
                                setStatsOn = setStatsOn + "set statistics xml on;\r\n";
                                setStatsOff = setStatsOff + "set statistics xml off;\r\n";
                                discardFirstResult = true;
                                mode = ExecutionPlanMode.Actual;
                            }
                        }

                        using (SqlCommand setStatsOnCommand = new SqlCommand(setStatsOn, getIOStatsConn, getIOStatsTx))
                        {
                            setStatsOnCommand.ExecuteNonQuery();
                        }
                        // Reuses the shared handler so the -= below detaches the same delegate.
                        if (_messageEventHandler == null)
                            _messageEventHandler = new SqlInfoMessageEventHandler(Connection_InfoMessage);
                        getIOStatsConn.InfoMessage += _messageEventHandler;
                        try
                        {
                            using (SqlCommand getIOStatsCMD = new SqlCommand(_currentCommand.CommandText, getIOStatsConn, getIOStatsTx))
                            {
                              // Parameters are cloned rather than moved, because a SqlParameter
                              // can belong to only one command's collection at a time.
                              foreach (SqlParameter p in _currentCommand.Parameters)
                              {
                                getIOStatsCMD.Parameters.Add(new SqlParameter(p.ParameterName, p.SqlDbType, p.Size, p.Direction, p.IsNullable, p.Precision, p.Scale, p.SourceColumn, p.SourceVersion, p.Value));
                              }
                                using (SqlDataReader dr = getIOStatsCMD.ExecuteReader())
                                {
                                    // The loop steps through the rows of the first result set
                                    // without reading any values; only the statistics messages
                                    // and, for plans, the following result set matter.
                                    do
                                    {
                                        //Discard the data, we just want the stats
                                    } while (dr.Read());
                                    // The plan set follows the data set, so NextResult moves onto
                                    // it, and the first column of its first row holds the XML.
                                    if (discardFirstResult)
                                    {
                                        dr.NextResult();
                                    }
                                    if (dr.Read())
                                    {
                                        doc.LoadXml(dr.GetString(0));
                                    }
                                    dr.Close();
                                }
                            }
                        }
                        catch (Exception ex)
                        {
                            //We're not 100 percent sure this query will succeed. Example: It will fail if one (or more) of the statements in the batch is not returning any results, e.g. if it's an "exec sp..." statement that returns a @Return value, but doesn't return  any recordset
                            throw ex;
                        }
                        getIOStatsConn.InfoMessage -= _messageEventHandler;

                        using (SqlCommand setStatsOffCommand = new SqlCommand(setStatsOff, getIOStatsConn, getIOStatsTx))
                        {
                            setStatsOffCommand.ExecuteNonQuery();
                        }
                        getIOStatsTx.Commit();
                    }
                    getIOStatsConn.Close();
                }

                // mode is non-None only when getPlan was requested; the plan, if any XML was read,
                // is copied into the frame through ImportNode.
                if (mode != ExecutionPlanMode.None)
                {
                    if (doc != null)
                        if (doc.DocumentElement != null)
                            CurrentFrame.ExecutionPlan = CurrentFrame.ImportNode(doc.DocumentElement);
                    CurrentFrame.ExecutionPlanMode = mode;
                    CurrentFrame.ExecutionPlanError = errorMsg;
                }
            }
            //Also, just in case...
            catch
            {
            }
            finally
            {
                if (ts != null)
                    ts.Dispose();
            }
        }

        #endregion

        #region Connection handling

        private void SetConnectionOptions()
        {
            if ((_connection != null) && (_connection.State == ConnectionState.Open) && !_connectionOptionsSet)
            {
                // With this SqlClient setting, errors of severity 16 or lower arrive through
                // InfoMessage instead of as exceptions, so they reach ParseMessage and are kept as
                // info messages.
                _connection.FireInfoMessageEventOnUserErrors = true;
                try
                {
                    // _transaction is passed because SqlClient rejects a command that lacks the
                    // pending local transaction of its connection.
                    using (
                        SqlCommand cmd =
                            new SqlCommand(
                                "set statistics io on;\r\nset statistics time on;\r\nselect @@spid, @@version, serverproperty('ProductVersion');",
                                _connection, _transaction))
                    {
                        using (SqlDataReader rs = cmd.ExecuteReader())
                        {
                            if (rs.Read())
                            {
                                // @@spid is a smallint, hence GetInt16.
                                _spID = rs.GetInt16(0);
                                _dbVersion = rs.GetString(1);
                                _dbVersionNumber = VersionToDecimal(rs.GetString(2));
                            }
                            rs.Close();
                        }
                    }
                    _connectionOptionsSet = true;
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Counterpart of SetConnectionOptions: runs only when the options were set and the
        /// connection is still open; if the batch fails, the flag stays true.
        /// </summary>
        private void UnsetConnectionOptions()
        {
            if ((_connection != null) && (_connection.State == ConnectionState.Open) && _connectionOptionsSet)
            {
                try
                {

                    using (
                        SqlCommand cmd = new SqlCommand("set statistics io off;\r\nset statistics time off;", _connection,
                                                        _transaction))
                    {
                        cmd.ExecuteNonQuery();
                    }
                    _connectionOptionsSet = false;
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// Detaches the Disposed and InfoMessage handlers from the current connection; removing a
        /// delegate that is not attached does nothing, so repeated calls have no further effect.
        /// </summary>
        private void ReleaseConnectionEvents()
        {
            if (_connection != null)
            {
                if (_connectionDisposeHandler != null)
                {
                    _connection.Disposed -= _connectionDisposeHandler;
                    _connectionDisposeHandler = null;
                }
                _connection.InfoMessage -= _messageEventHandler;
            }
        }

        /// <summary>
        /// Keeps the text up to the second dot and parses it with en-US format, so '.' is the
        /// decimal point: "10.50.1600.1" becomes 10.50 and "9.00.1399.06" becomes 9.00. A string
        /// with fewer than two dots makes Substring throw; SetConnectionOptions catches that and
        /// leaves its flag unset.
        /// </summary>
        private static decimal VersionToDecimal(string versionNumber)
        {
            versionNumber = versionNumber.Substring(0,
                                                    versionNumber.IndexOf(".",
                                                                          versionNumber.IndexOf(".") + 1));
            return decimal.Parse(versionNumber, new System.Globalization.CultureInfo("en-us").NumberFormat);
        }

        /// <summary>
        /// Reads the connection string through non-public SqlConnection members by reflection. If a
        /// member is missing or any step throws, the public ConnectionString is used instead. The
        /// separate profiling connections are opened with the result.
        /// </summary>
        private string GetConnectionString(SqlConnection connection)
        {
            string conn = null;
            try
            {
                PropertyInfo prop = connection.GetType().GetProperty("UserConnectionOptions", BindingFlags.Instance | BindingFlags.NonPublic); // Get the modified connection string hashtable
                object connHashtable = prop.GetValue(connection, null);
                MethodInfo connStringMethod = connHashtable.GetType().GetMethod("UsersConnectionString", BindingFlags.Instance | BindingFlags.Public); // Get a reference to the conn string method
                conn = (string)connStringMethod.Invoke(connHashtable, new object[] { false }); // Invoke the method and remove redundant info				
            }
            catch
            {
                conn = connection.ConnectionString;
            }
            return conn;
        }

        #endregion

        /// <summary>
        /// Writes the current frame only once ReadyForSerialization is true, which an IO message, a
        /// completed statement or an exception sets; otherwise the frame is kept. The filter is
        /// applied in one of three ways: with no filter everything is accepted, a pre/post filter
        /// gets a cheap check before the plan is fetched, and any other plan-dependent filter gets
        /// the plan first. Accepted frames pass through BeforeSerializing, QueryInfoSerializer and
        /// AfterSerializing, and rejected ones raise FilteredOut.
        /// </summary>
        private void SerializeFrame()
        {
            if (_currentFrame == null)
                return;

            if (_currentFrame.ReadyForSerialization)
            {
                // A plan-dependent filter without the pre/post interface needs the plan before
                // IsValid, so the plan is fetched for every ready frame, even ones the filter then
                // rejects.
                if ((_filterRequiresExecutionPlan) && (!_filterHasPrePlanPostPlanEvaluator))
                {
                    if (_retrieveActualStatement)
                    {
                        RetrieveActualSQLStatement();
                    }
                    RetrieveExecutionPlan();
                }

                // Check if the filter approves this query to be profiled (serialized)
                bool validfilter;
                if (_filter == null)
                {
                    validfilter = true;
                }
                else if ((_filterRequiresExecutionPlan) && (_filterHasPrePlanPostPlanEvaluator))
                {
                    IExecutionPlanPreAndPostFilter f = (IExecutionPlanPreAndPostFilter)_filter;
                    // Only frames that pass the cheap check pay for the plan query; a frame that
                    // fails here never fetches it.
                    if (f.IsValidBeforePlan(_currentFrame))
                    {
                        if (_retrieveActualStatement)
                        {
                            RetrieveActualSQLStatement();
                        }
                        RetrieveExecutionPlan();
                        validfilter = f.IsValidAfterPlan(_currentFrame);
                    }
                    else
                    {
                        validfilter = false;
                    }
                }
                else
                {
                    validfilter = _filter.IsValid(_currentFrame);
                }

                if (validfilter)
                {
                    if (_retrieveActualStatement)
                    {
                        RetrieveActualSQLStatement();
                    }
                    // The plan may already be present from the steps above or from
                    // GetAdditionalQueryStats; it is fetched here only if it is still null.
                    if ((_executionPlanMode != ExecutionPlanMode.None) && (_currentFrame.ExecutionPlan == null))
                    {
                        RetrieveExecutionPlan();
                    }

                    bool cancel = false;
                    if (BeforeSerializing != null)
                    {
                        // cancel starts as false; with several subscribers, only the last
                        // handler's value is seen.
                        BeforeSerializing(_currentFrame, out cancel);
                    }
                    if (!cancel)
                    {
                        QueryInfoSerializer.Serialize(_currentFrame, _outputPath, _asyncLogging, _compressionEnabled);
                        if (AfterSerializing != null)
                        {
                            AfterSerializing(_currentFrame);
                        }
                    }
                }
                else
                {
                    if (FilteredOut != null)
                    {
                        FilteredOut(_currentFrame);
                    }
                }
                // Cleared so the next CurrentFrame access begins a new frame with the next
                // sequence number.
                _currentFrame = null;
            }
        }

        /// <summary>
        /// Looks up the session's most recent SQL text in sys.dm_exec_connections and
        /// sys.dm_exec_sql_text on a separate connection, using the session id read when the
        /// options were set. A failure is stored as the statement text with the prefix "Retrieving
        /// executed SQL statement failed." instead of being thrown, and an existing ActualStatement
        /// is not fetched again.
        /// </summary>
        private void RetrieveActualSQLStatement()
        {
            if ((_retrieveActualStatement) && (CurrentFrame.ActualStatement == null))
            {
                if (_dbVersionNumber >= 9) //SQL Server 2005 came in with version number 9
                {
                    TransactionScope ts = null;
                    try
                    {
                        if (System.Transactions.Transaction.Current != null)
                        {
                            if (_transaction == null)
                                ts = new TransactionScope(TransactionScopeOption.Suppress); //to avoid the TransactionScope we're using from being enrolled in the current transaction, we "suppress" the current scope...
                        }

                        if (!string.IsNullOrEmpty(_connectionString))
                        {
                            using (SqlConnection sqlConnection = new SqlConnection(_connectionString))
                            {
                                sqlConnection.Open();
                                // The integer session id is concatenated into the query text; only
                                // the first row returned is used.
                                string sql = "select qt.text from sys.dm_exec_connections as ec left outer join sys.dm_exec_query_stats as qs on qs.sql_handle = ec.most_recent_sql_handle outer apply sys.dm_exec_sql_text(ec.most_recent_sql_handle) as qt where ec.session_id=" +
                                             _spID.ToString();
                                try
                                {
                                    using (SqlCommand cmd = new SqlCommand(sql, sqlConnection))
                                    {
                                        using (SqlDataReader dr = cmd.ExecuteReader())
                                        {
                                            if (dr.Read())
                                            {
                                                CurrentFrame.ActualStatement = CurrentFrame.GetCData(dr.GetString(0));
                                            }
                                        }
                                    }
                                }
                                catch (Exception ex)
                                {
                                    throw ex;
                                }
                                finally
                                {
                                    if ((sqlConnection != null) && (sqlConnection.State == ConnectionState.Open))
                                    {
                                        sqlConnection.Close();
                                    }
                                }

                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        CurrentFrame.ActualStatement = CurrentFrame.GetCData("Retrieving executed SQL statement failed. " + ex.Message);
                    }
                    finally
                    {
                        if (ts != null)
                            ts.Dispose();
                    }
                }
            }
        }

        /// <summary>
        /// Fetches a plan through GetExecutionPlan and stores the plan, its mode and any error text
        /// on the frame.
        /// </summary>
        private void RetrieveExecutionPlan()
        {
          ExecutionPlanMode planmode;
          string errorMsg;
          XmlNode plan = GetExecutionPlan(out planmode, out errorMsg);

          CurrentFrame.ExecutionPlan = CurrentFrame.ImportNode(plan);
          CurrentFrame.ExecutionPlanMode = planmode;
          CurrentFrame.ExecutionPlanError = errorMsg;
        }

    /// <summary>
    /// Runs the captured statement again on a new connection with a showplan or statistics xml
    /// option and returns the first XML document it yields, or null. Errors never leave this
    /// method: they become errorMessage with the prefix "Execution plan failed: ", and a missing
    /// connection string gives its own message.
    /// </summary>
    private XmlNode GetExecutionPlan(out ExecutionPlanMode mode, out string errorMessage)
        {
          mode = ExecutionPlanMode.None;
          errorMessage = null;
          XmlDocument doc = new XmlDocument();

          TransactionScope ts = null;
          try
          {

            // Works from the frame's captured SQL text and parameter lines rather than from the
            // command object.
            string sqlStatement = _currentFrame.SQLQuery.Value;


            string[] parameters = new string[_currentFrame.QueryParams.Count];
            int ix = 0;
            foreach (XmlCDataSection cd in _currentFrame.QueryParams)
            {
              parameters[ix] = cd.Value;
              ix++;
            }


            if (System.Transactions.Transaction.Current != null)
            {
              if (_transaction == null)
                ts = new TransactionScope(TransactionScopeOption.Suppress); //to avoid the TransactionScope we're using from being enrolled in the current transaction, we "suppress" the current scope...
            }
            bool discardFirstResult = false;
            string executionPlanOn = null;
            string executionPlanOff = null;
            // Estimated mode uses showplan_xml, under which SQL Server compiles without executing,
            // so it is forced for any statement that may modify data or ran as an action query,
            // even when Actual was requested.
            if ((_executionPlanMode == ExecutionPlanMode.Estimated) || (StatementMayModifyData(sqlStatement))
              || (_currentFrame.IsActionStatement))
            {
              executionPlanOn = "set showplan_xml on;";
              executionPlanOff = "set showplan_xml off;";
              discardFirstResult = false;
              mode = ExecutionPlanMode.Estimated;
            }
            else if (_executionPlanMode == ExecutionPlanMode.Actual)
            {
              // Actual mode executes the statement and the plan arrives as a second result set, so
              // the data set is skipped first.
              executionPlanOn = "set statistics xml on;";
              executionPlanOff = "set statistics xml off;";
              discardFirstResult = true;
              mode = ExecutionPlanMode.Actual;
            }

            if (!string.IsNullOrEmpty(_connectionString))
            {
              using (SqlConnection execPlanConnection = new SqlConnection(_connectionString))
              {
                // QueryParameterizer builds the text to run from the statement and the parameter
                // lines, and it is told whether the mode is Actual.
                string execSQL = QueryParameterizer.ParameterizeQuery(sqlStatement, parameters, (mode == ExecutionPlanMode.Actual));

                execPlanConnection.Open();

                using (SqlCommand cmd = new SqlCommand(executionPlanOn, execPlanConnection))
                {
                  cmd.ExecuteNonQuery();
                }

                try
                {
                  using (SqlCommand ecCmd = new SqlCommand(execSQL, execPlanConnection))
                  {
                    using (SqlDataReader dr = ecCmd.ExecuteReader())
                    {
                      if (discardFirstResult)
                        dr.NextResult();
                      if (dr.Read())
                      {
                        doc.LoadXml(dr.GetString(0));
                      }
                      dr.Close();
                    }
                  }
                }
                catch (Exception ex)
                {
                  throw ex;
                }
                finally
                {
                  // The plan option is switched off again before closing, whether or not reading
                  // the plan succeeded.
                  if ((execPlanConnection != null) && (execPlanConnection.State == ConnectionState.Open))
                  {
                    using (SqlCommand cmd = new SqlCommand(executionPlanOff, execPlanConnection))
                    {
                      cmd.ExecuteNonQuery();
                    }
                    execPlanConnection.Close();
                  }
                }
              }
            }
            else
            {
              errorMessage = "Unable to retrieve the execution plan. DataContext or Connection is missing or broken.";
            }
          }
          catch (Exception ex)
          {
            errorMessage = "Execution plan failed: " + ex.Message;
          }
          finally
          {
            if (ts != null)
              ts.Dispose();
          }
          // An XmlDocument into which nothing was loaded has no DocumentElement, so null is
          // returned in that case.
          if (doc != null)
            if (doc.DocumentElement != null)
              return doc.DocumentElement;
          return null;
        }

        private bool StatementMayModifyData(string sqlStatement)
        {
            bool mayModifyData = false;
            string sqlBeginning = sqlStatement.Substring(0, Math.Min(20, sqlStatement.Length)).ToLower();
            if (sqlBeginning.StartsWith("declare"))
            {
                //If the statement is a TSQL "declare" statement, it MAY include execution of procedures etc. We'll just check for that
                string lowerSql = sqlStatement.ToLower();
                if (lowerSql.Contains("\nexec") || lowerSql.Contains("\nupdate") || lowerSql.Contains("\ninsert") ||
                    lowerSql.Contains("\ndelete"))
                {
                    mayModifyData = true;
                }
            }
            else if (sqlBeginning.StartsWith("exec") || sqlBeginning.StartsWith("update") ||
                     sqlBeginning.StartsWith("insert") || sqlBeginning.StartsWith("delete"))
            {
                mayModifyData = true;
            }
            return mayModifyData;
        }
        #endregion

        #region Message parsing

        /// <summary>
        /// Removes this handler from the disposed connection and clears the field; an
        /// ObjectDisposedException during removal is ignored.
        /// </summary>
        private void Connection_Disposed(object sender, EventArgs e)
        {
            try
            {
                ((SqlConnection)sender).Disposed -= _connectionDisposeHandler;
                _connectionDisposeHandler = null;
            }
            catch (ObjectDisposedException)
            {

            }
        }

        private void Connection_InfoMessage(object sender, SqlInfoMessageEventArgs e)
        {
            string[] delim = new string[] { "\r\n" };

            // Each message of the event is read from Errors, since e.Message joins them with the
            // platform's newline. Empty lines are dropped and each remaining line is trimmed.
            string[] messages = e.Errors.Cast<SqlError>().SelectMany(error => error.Message.Split(delim, StringSplitOptions.RemoveEmptyEntries)).ToArray();

            foreach (string m in messages)
            {
                ParseMessage(m.Trim());
            }


        }

        /// <summary>
        /// Sorts one message line. A table IO line completes timing, is stored raw, is parsed into
        /// a TableRead and is added to the totals. The first compile-time line and the first
        /// execution-time line are stored and parsed. Any other line is stored as a plain info
        /// message.
        /// </summary>
        private void ParseMessage(string message)
        {
            if (message.StartsWith("Table '") && message.Contains("logical reads"))
            {
                // Read IO data
                QueryExecutionComplete();
                // The raw text is stored even when ParseIOMessage cannot match it and returns
                // null.
                CurrentFrame.AddSQLIOStatistics(message);
                TableRead t = ParseIOMessage(message);
                if (t != null)
                {
                    CurrentFrame.AddTableRead(t);

                    // Totals start at null and add up per table, e.g. tables with 5 and 3 logical
                    // reads give a TotalReads of 8.
                    CurrentFrame.TotalReads = (CurrentFrame.TotalReads ?? 0) + t.LogicalReads;

                    CurrentFrame.TotalLOBReads = (CurrentFrame.TotalLOBReads ?? 0) + t.LogicalLOBReads;

                }
                CurrentFrame.ReadyForSerialization = true;
            }
            else if (message.StartsWith("SQL Server parse and compile time"))
            {
                if (CurrentFrame.CompileTime == null)
                {
                    //only read the first data point (which we assume belongs to the compile time). All subsequent times will be ignored
                    // Read compile time
                    CurrentFrame.AddSQLTimings(message);
                    CurrentFrame.CompileTime = ParseCompileTime(message);
                }
            }
            else if (message.StartsWith("SQL Server Execution Times"))
            {
                // As with compile time, only the first execution time is kept and later ones are
                // ignored.
                if (CurrentFrame.ExecutionTime == null)
                {
                    // Read exec time
                    CurrentFrame.AddSQLTimings(message);
                    CurrentFrame.ExecutionTime = ParseExecutionTime(message);
                }
            }
            else
            {
                CurrentFrame.AddInfoMessage(message);
            }
        }

        /// <summary>
        /// Stamps the end time and the round-trip milliseconds only once per frame, with
        /// DateTime.MinValue as the not-yet-set marker; a start 250 ms before the end gives 250.
        /// The frame is marked ready for serialization on every call.
        /// </summary>
        private void QueryExecutionComplete()
        {
            if (CurrentFrame.QueryContext.EndDateTime == DateTime.MinValue)
            {
                CurrentFrame.QueryContext.EndDateTime = DateTime.Now;
                CurrentFrame.QueryContext.TotalRoundtripTime =
                    (int)(CurrentFrame.QueryContext.EndDateTime - CurrentFrame.QueryContext.StartDateTime).
                    TotalMilliseconds;
            }
            CurrentFrame.ReadyForSerialization = true;
        }

        private int ParseExecutionTime(string message)
        {
            return ParseTimeMessage(message);
        }

        private int ParseCompileTime(string message)
        {
            return ParseTimeMessage(message);
        }

        /// <summary>
        /// Extracts the elapsed milliseconds: "CPU time = 15 ms,  elapsed time = 12 ms." gives 12.
        /// It returns 0 when the pattern is absent or the number does not fit an int. Compile and
        /// execution times both use elapsed time rather than CPU time.
        /// </summary>
        private int ParseTimeMessage(string message)
        {
            int ret = 0;
            System.Text.RegularExpressions.Regex r = new System.Text.RegularExpressions.Regex(
                @"elapsed time = (\d+) ms", System.Text.RegularExpressions.RegexOptions.Compiled);
            var m = r.Match(message);
            if (m.Success)
            {
                int.TryParse(m.Groups[1].Value, out ret);
            }
            return ret;
        }

        /// <summary>
        /// Matches a full statistics io line, e.g. "Table 'Orders'. Scan count 1, logical reads 5,
        /// physical reads 0, read-ahead reads 0, lob logical reads 0, lob physical reads 0, lob
        /// read-ahead reads 0." gives ScanCount 1 and LogicalReads 5. A line with different wording
        /// or extra fields fails the anchored match and yields null.
        /// </summary>
        private TableRead ParseIOMessage(string message)
        {
            TableRead table = null;

            System.Text.RegularExpressions.Regex r = new System.Text.RegularExpressions.Regex(
                @"^Table '(.+)'\. Scan count (\d+), logical reads (\d+), physical reads (\d+), " +
                @"read-ahead reads (\d+), lob logical reads (\d+), " +
                @"lob physical reads (\d+), " +
                @"lob read-ahead reads (\d+).$", System.Text.RegularExpressions.RegexOptions.Compiled);

            var m = r.Match(message);
            if (m.Success)
            {
                string tableName = m.Groups[1].Value;

                int scanCount = 0;
                int.TryParse(m.Groups[2].Value, out scanCount);

                long logicalReads = 0;
                long.TryParse(m.Groups[3].Value, out logicalReads);

                long physReads = 0;
                long.TryParse(m.Groups[4].Value, out physReads);

                long readaheads = 0;
                long.TryParse(m.Groups[5].Value, out readaheads);

                long logicalLOBReads = 0;
                long.TryParse(m.Groups[6].Value, out logicalLOBReads);

                long physicalLOBReads = 0;
                long.TryParse(m.Groups[7].Value, out physicalLOBReads);

                long readaheadsLOB = 0;
                long.TryParse(m.Groups[8].Value, out readaheadsLOB);

                table = new TableRead();
                table.TableName = tableName;
                table.ScanCount = scanCount;
                table.LogicalReads = logicalReads;
                table.PhysicalReads = physReads;
                table.ReadAheads = readaheads;

                table.LogicalLOBReads = logicalLOBReads;
                table.PhysicalLOBReads = physicalLOBReads;
                table.ReadAheadsLOB = readaheadsLOB;

            }
            return table;
        }

        #endregion

       /// <summary>
       /// Handlers receive the frame and can block its write through cancel.
       /// </summary>
       public delegate void BeforeSerializingDelegate(QueryInformation query, out bool cancel);
       public delegate void AfterSerializingDelegate(QueryInformation query);
       public delegate void FilteredOutDelegate(QueryInformation query);

       /// <summary>
       /// Read whenever a new frame is created, so a change affects only frames created afterwards.
       /// </summary>
       public string ProfilerSessionCustomData
       {
         get { return _profilerSessionCustomData; }
         set
         {
           _profilerSessionCustomData = value;
         }
       }

       /// <summary>
       /// Attaches the data to the current query only.
       /// </summary>
       public void AddCustomProfilerData(string data)
       {
         AddCustomProfilerData(data, false);
       }

       /// <summary>
       /// Reading CurrentFrame here creates a frame if none exists, so data added between queries
       /// lands on the frame that the next BeforeExecute fills.
       /// </summary>
       public void AddCustomProfilerData(string data, bool sessionLevel)
       {
         // A frame that is already ready is written first, so the data attaches to the next query
         // rather than to a finished one. Session-level data also goes to frames created later.
         if (CurrentFrame.ReadyForSerialization)
         {
           SerializeFrame();
         }
         CurrentFrame.AddCustomData(data);
         if (sessionLevel) ProfilerSessionCustomData = data;
       }


    }
}
