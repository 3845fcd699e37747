namespace Garbelio.LinqToSQL.Profiler {
    using System;
    using System.Data;
    using System.Data.Linq;
    using System.Data.SqlClient;
    using System.Diagnostics;
    using System.Diagnostics.CodeAnalysis;
    using System.Globalization;
    using System.Linq;
    using System.Reflection;
    using System.Text;
    using System.Text.RegularExpressions;
    using System.Transactions;
    using System.Xml;
    using Garbelio.LinqToSQL.Profiler.Filters;

    /// <summary>
    /// QueryProfiler is the class handling all the actual profiling of queries.
    /// </summary>
    public class QueryProfiler : IDisposable {
        #region events

        public event EventHandler LogError;

        public delegate void BeforeSerializingDelegate(QueryInformation query, out bool cancel);

        public event BeforeSerializingDelegate BeforeSerializing;

        public delegate void AfterSerializingDelegate(QueryInformation query);

        public event AfterSerializingDelegate AfterSerializing;

        public delegate void FilteredOutDelegate(QueryInformation query);

        public event FilteredOutDelegate FilteredOut;
        #endregion

        #region private variables

        private DataContext _dc;
        private SqlConnection _connection;
        private bool _connectionOpened = false;
        private string _connectionString;
        private string _outputPath = null;
        private bool _asyncLogging = false;
        private bool _compressionEnabled = false;
        private QueryInformation _currentFrame = null;
        private string _profilerSessionCustomData = null;
        private bool _profilerDetached = false;

        /// <summary>
        /// GUID for the tracing session this QueryProfiler is handling.
        /// </summary>
        Guid _traceID = Guid.Empty;

        /// <summary>
        /// Keep a handle to the delegate registered for the Disposed event on the Connection,
        /// so it can be unregistered when the profiler is detached.
        /// </summary>
        private EventHandler _connectionDisposeHandler = null;
        private SqlInfoMessageEventHandler _messageEventHandler = null;

        private int _spID = -1;
        private string _dbVersion = "unknown";
        private decimal _dbVersionNumber = -1;

        private ProfilerFilter _filter;
        private bool _filterRequiresExecutionPlan = false;
        private bool _filterHasPrePlanPostPlanEvaluator = false;

        private ExecutionPlanMode _executionPlanMode = ExecutionPlanMode.None;
        private bool _retrieveActualStatement;

        private int _sequence = 0;
        #endregion

        #region Constructor/Dispose defintions

        internal QueryProfiler(DataContext dc, string outputPath, ProfilerFilter filter, ExecutionPlanMode executionPlanMode, bool asyncLogging, bool compressionEnabled, bool retrieveActualStatement) {
            // One trace id per profiler; every frame it creates is stamped with it, so all queries
            // from this DataContext session can be grouped.
            _traceID = GuidEx.NewSeqGuid();
            _dc = dc;
            _connection = (SqlConnection)dc.Connection;
            _outputPath = outputPath;
            _asyncLogging = asyncLogging;
            _compressionEnabled = compressionEnabled;
            _filter = filter;
            if (_filter != null) {
                // The attribute type is compared exactly, so a class derived from
                // UsesExecutionPlanDataAttribute does not count as requesting a plan.
                object[] attrs = _filter.GetType().GetCustomAttributes(true);
                foreach (object attr in attrs) {
                    if (attr.GetType() == typeof(UsesExecutionPlanDataAttribute)) {
                        _filterRequiresExecutionPlan = true;
                        if (executionPlanMode == ExecutionPlanMode.None) {
                            // A filter that needs plan data cannot work without a plan, so
                            // construction fails rather than handing the filter frames with no
                            // plan.
                            throw new FilterRequiresExecutionPlanException();
                        }
                        break;
                    }
                }
                // The interface is looked up by its full name as a string, and only when the
                // filter also carries the attribute; renaming the namespace or interface silently
                // turns this off.
                if (_filterRequiresExecutionPlan && _filter.GetType().GetInterface("Garbelio.LinqToSQL.Profiler.Filters.IExecutionPlanPreAndPostFilter") != null) {
                    _filterHasPrePlanPostPlanEvaluator = true;
                }
            }
            _executionPlanMode = executionPlanMode;
            _retrieveActualStatement = retrieveActualStatement;
        }

        /// <summary>
        /// Finalizer
        /// </summary>
        ~QueryProfiler() {
            Dispose(false);
        }

        /// <summary>
        /// called when the profiler is no longer referenced.
        /// </summary>
        public void Dispose() {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        private bool _disposed = false;

        /// <summary>
        /// Detaches the profiler from the connection.
        /// </summary>
        /// <param name="disposing">is the profiler being disposed by the managed code or by the finalizer?</param>
        private void Dispose(bool disposing) {
            // Runs its body at most once, whether reached from Dispose or from the finalizer.
            if (!_disposed) {
                this.EndProfiling();
                _disposed = true;
            }
        }

        #endregion Constructor/Dispose defintions

        #region fields

        internal DataContext DataContext {
            get {
                return _dc;
            }
            private set {
                _dc = value;
                _connection = (SqlConnection)_dc.Connection;
            }
        }

        internal string OutputPath {
            get {
                return _outputPath;
            }
            private set {
                _outputPath = value;
            }
        }

        private QueryInformation CurrentFrame {
            get {
                // Reading CurrentFrame creates a frame when none exists, so any event arriving
                // after a frame was written starts a new one. Each creation takes the next
                // sequence number, starting at 0, and copies the session custom data, session id
                // and server version known at that moment.
                if (_currentFrame == null) {
                    _currentFrame = new QueryInformation();
                    if (_profilerSessionCustomData != null) {
                        _currentFrame.AddCustomData(_profilerSessionCustomData);
                    }
                    _currentFrame.LogError += new EventHandler(CurrentFrame_LogError);
                    _currentFrame.QueryContext.SessionID = _spID;
                    _currentFrame.QueryContext.DBServerVersion = _dbVersion;
                    _currentFrame.CompressionEnabled = _compressionEnabled;
                    _currentFrame.TraceID = _traceID;
                    _currentFrame.Seq = _sequence;
                    _sequence++;
                }
                return _currentFrame;
            }
        }

        private void CurrentFrame_LogError(object sender, EventArgs e) {
            if (LogError != null) {
                LogError(sender, e);
            }
        }

        #endregion

        #region The profiler itself

        /// <summary>
        /// Replaces the DataContext's .Log property with a writer that captures the
        /// generated SQL text.
        /// 
        /// Also registers for the Disposed and InfoMessage events on the DataContext's connection.
        /// </summary>
        internal void AttachProfiler() {
            // Remembers whether the profiler opened the connection, so DetachProfiler closes only
            // a connection it opened itself.
            if (_connection.State == ConnectionState.Closed) {
                _connection.Open();
                _connectionOpened = true;
            }
            _connectionString = GetConnectionString(_connection);

            // With statistics io and time on, the server reports per-statement reads and timings
            // as info messages, which Connection_InfoMessage parses. The select supplies the
            // session id used to look up the executed statement, the version text stored on each
            // frame, and the product version that gates the DMV lookup.
            using (SqlCommand cmd = new SqlCommand("set statistics io on;\r\n" + "set statistics time on;" + "select @@spid, @@version, serverproperty('ProductVersion')", _connection)) {
                using (SqlDataReader dr = cmd.ExecuteReader()) {
                    if (dr.Read()) {
                        // @@spid is a smallint, hence GetInt16.
                        _spID = dr.GetInt16(0);
                        _dbVersion = dr.GetString(1);
                        _dbVersionNumber = VersionToDecimal(dr.GetString(2));
                    }
                    dr.Close();
                }
            }

            // The DataContext writes its generated SQL, parameter and context lines to this log,
            // and each piece is passed to sqlLog_ReadText.
            L2SLog l2sLog = new L2SLog();
            l2sLog.ReadText += new L2SLog.ReadTextDelegate(sqlLog_ReadText);
            this._dc.Log = l2sLog;

            // The delegates are kept in fields so the same instances can be removed on detach.
            _connectionDisposeHandler = new EventHandler(Connection_Disposed);
            _connection.Disposed += _connectionDisposeHandler;

            _messageEventHandler = new SqlInfoMessageEventHandler(Connection_InfoMessage);
            _connection.InfoMessage += _messageEventHandler;
        }

        private static decimal VersionToDecimal(string versionNumber) {
            // Keeps major and minor only, and expects at least two dots: "10.50.1600.1" becomes
            // "10.50", parsed with the en-us format so the dot is the decimal separator under any
            // current culture, giving 10.50.
            versionNumber = versionNumber.Substring(0, versionNumber.IndexOf(".", versionNumber.IndexOf(".") + 1));
            return decimal.Parse(versionNumber, new CultureInfo("en-us").NumberFormat);
        }

        [SuppressMessage("Microsoft.Performance", "CA1804:RemoveUnusedLocals", MessageId = "r")]
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", MessageId = "c")]
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", MessageId = "m")]
        private string GetConnectionString(SqlConnection connection) {
            string connectionString = null;
            try {
                // After Open, the public ConnectionString can lack the password unless Persist
                // Security Info is set, and this string is used to open separate connections. Any
                // failure in the reflection path, including a missing member, falls back to the
                // public property.
                PropertyInfo pi = connection.GetType().GetProperty("UserConnectionOptions", BindingFlags.NonPublic | BindingFlags.Instance);
                object o = pi.GetValue(connection, null);
                MethodInfo mi = o.GetType().GetMethod("UsersConnectionString", BindingFlags.Instance | BindingFlags.Public);
                connectionString = (string)mi.Invoke(o, new Object[] { false });
            } catch {
                connectionString = connection.ConnectionString;
            }
            return connectionString;
        }

        /// <summary>
        /// Detaches the profiler and minimizes impact on the managed code. Deregisters event handlers etc.
        /// </summary>
        internal void DetachProfiler() {
            if (!_profilerDetached) {
                // Set before any other work so a nested call reaching here again, for example
                // through the Disposed handler, returns at once.
                _profilerDetached = true;
                // Written first, while the connection, filter and event handlers are still in
                // place.
                SerializeFrame();
                try {
                    try {
                        if (_dc != null) {
                            try {
                                if (!_dc.IsDisposed()) {
                                    _dc.Log = null;
                                }
                            } catch { } //This happens when the datacontext being disposed along with the connection.
                        }
                        if (_connection != null) {
                            if (_connectionDisposeHandler != null) {
                                _connection.Disposed -= _connectionDisposeHandler;
                                _connectionDisposeHandler = null;
                            }
                            if (_messageEventHandler != null) {
                                _connection.InfoMessage -= _messageEventHandler;
                                _messageEventHandler = null;
                            }
                            // Statistics settings belong to the session, so they are switched off
                            // to stop the application's connection producing statistics messages
                            // after detach.
                            if (_connection.State == ConnectionState.Open) {
                                try {
                                    using (SqlCommand cmd = new SqlCommand("set statistics io off;\r\n" + "set statistics time off;", _connection)) {
                                        cmd.ExecuteNonQuery();
                                    }
                                } catch { }
                            }
                            if (_connectionOpened && _connection.State == ConnectionState.Open) {
                                try {
                                    _connection.Close();
                                } catch { }
                            }
                        }
                    } catch (ObjectDisposedException) {
                        //Happens if the connection has been disposed of before the profiler was properly detached.
                    }
                } finally {
                    // References are cleared even if detaching threw, so nothing later uses this
                    // connection, context or filter.
                    _connection = null;
                    _dc = null;
                    _currentFrame = null;
                    _filter = null;
                }
            }
        }

        private void sqlLog_ReadText(String text) {
            // Only the first ten characters decide what the text is. A statement keyword starts a
            // new query, "-- @p" lines are parameters, and a "-- context" line carries the
            // provider, with Substring(3) dropping the "-- ".
            string command = text.Substring(0, Math.Min(10, text.Length)).Trim().ToLower();
            if (command.StartsWith("select") || command.StartsWith("insert") || command.StartsWith("update") || command.StartsWith("delete") || command.StartsWith("exec") || command.StartsWith("execute") || command.StartsWith("declare")) {
                // A frame usually becomes ready when its IO statistics arrive. This also marks a
                // frame that holds SQL but got no IO message, so it is still written before the
                // next query.
                if (CurrentFrame.SQLQuery != null && !string.IsNullOrEmpty(CurrentFrame.SQLQuery.Value)) {
                    CurrentFrame.ReadyForSerialization = true;
                }
                // A written frame is cleared, so the next access creates a fresh one. A frame that
                // is not ready, having no SQL and no IO lines, is kept, and its SQL text is
                // overwritten below.
                SerializeFrame();
                //New SQL query, create new QueryInformation object to keep the data in
                CurrentFrame.SQLQuery.Value = text;
                // Captured while the application's call that triggered the query is still on the
                // stack.
                CurrentFrame.StackTrace.Value = JalroZa.StackTrace.RetrieveStackTrace();
            } else if (command.StartsWith("-- @p")) {
                CurrentFrame.QueryParams.Add(CurrentFrame.GetCData(text));
            } else if (command.StartsWith("-- context")) {
                CurrentFrame.QueryContext.Provider = text.Substring(3).Trim();
            }
        }

        private void SerializeFrame() {
            if (_currentFrame != null && _currentFrame.ReadyForSerialization) {
                // A filter that needs the plan but has no before/after evaluation gets the plan
                // before IsValid is called. With before/after evaluation, the plan is only fetched
                // for frames that pass IsValidBeforePlan, which saves a round trip for rejected
                // frames.
                if (_filterRequiresExecutionPlan && !_filterHasPrePlanPostPlanEvaluator) {
                    // it the serializer has a filter that requires the execution plan to
                    // have been executed, and it doesn't have a IExecutionPlanPreAndPostFilter evaluator,
                    // we need to force an execution
                    if (_retrieveActualStatement) {
                        RetrieveActualSQLStatement();
                    }
                    RetrieveExecutionPlan();
                } // else
                //    we'll retrieve the plan as needed in the check below...
                
                bool valid = false;
                if (_filter == null) {
                    valid = true;
                } else if (_filterRequiresExecutionPlan && _filterHasPrePlanPostPlanEvaluator) {
                    // If the filter requires the execution plan, and has a IExecutionPlanPreAndPostFilter evaluator
                    // we'll ask it if the statement is valid both before and after the execution plan.
                    IExecutionPlanPreAndPostFilter planFilter = (IExecutionPlanPreAndPostFilter)_filter;
                    if (planFilter.IsValidBeforePlan(_currentFrame)) { //we still ask the filter if it should be filtered out before the plan.
                        if (_retrieveActualStatement) {
                            RetrieveActualSQLStatement();
                        }
                        RetrieveExecutionPlan();
                        valid = planFilter.IsValidAfterPlan(_currentFrame);
                    }
                } else {
                    valid = _filter.IsValid(_currentFrame);
                }

                if (valid) {
                    if (_retrieveActualStatement) {
                        RetrieveActualSQLStatement();
                    }

                    // Skips a second plan fetch when the filter branch already fetched one.
                    // RetrieveActualSQLStatement guards repeats itself through ActualStatement ==
                    // null.
                    if (_executionPlanMode != ExecutionPlanMode.None && _currentFrame.ExecutionPlan == null) {
                        RetrieveExecutionPlan();
                    }

                    bool serializationCancelled = false;
                    //Cancel if any subscribers said so.
                    if (BeforeSerializing != null) {
                        // With several subscribers on a multicast delegate, only the cancel value
                        // set by the last one invoked is seen here.
                        BeforeSerializing(_currentFrame, out serializationCancelled);
                    }

                    if (!serializationCancelled) {
                        QueryInfoSerializer.Serialize(_currentFrame, _outputPath, _asyncLogging, _compressionEnabled);
                        if (AfterSerializing != null) {
                            AfterSerializing(_currentFrame);
                        }
                    }
                } else {
                    if (FilteredOut != null) {
                        FilteredOut(_currentFrame);
                    }
                }
                // Cleared whether the frame was written, cancelled or filtered out.
                _currentFrame = null;
            }
        }

        /// <summary>
        /// Retrieves the actual SQL Statement that was executed by the SQL Server. 
        /// Runs in a separate transaction to avoid messing up the DataContext's and
        /// TransactionScope's transaction.
        /// </summary>
        private void RetrieveActualSQLStatement() {
            // The DMVs queried here exist from SQL Server 2005 (major version 9) on. The version
            // number stays -1 if the startup select returned no row, which also skips this.
            if (_retrieveActualStatement && CurrentFrame.ActualStatement == null && _dbVersionNumber >= 9) {
                try {
                    // Suppress keeps the lookup connection from enlisting in an ambient
                    // TransactionScope. ReadUncommitted keeps it from waiting on locks held by the
                    // application's transaction. The query reads the most recent statement of the
                    // application's session by its spid, so it only reflects this frame if it runs
                    // before that session issues another statement.
                    using (TransactionScope txScope = new TransactionScope(TransactionScopeOption.Suppress)) {
                        if (!string.IsNullOrEmpty(_connectionString)) {
                            using (SqlConnection connection = new SqlConnection(_connectionString)) {
                                connection.Open();
                                using (SqlTransaction transaction = connection.BeginTransaction(System.Data.IsolationLevel.ReadUncommitted)) {
                                    string cmdTxt = "select qt.text from sys.dm_exec_connections as ec left outer join sys.dm_exec_query_stats as qs on qs.sql_handle = ec.most_recent_sql_handle outer apply sys.dm_exec_sql_text(ec.most_recent_sql_handle) as qt where ec.session_id=" + _spID;
                                    try {
                                        using (SqlCommand cmd = new SqlCommand(cmdTxt, connection, transaction)) {
                                            using (SqlDataReader dr = cmd.ExecuteReader()) {
                                                if (dr.Read()) {
                                                    CurrentFrame.ActualStatement = CurrentFrame.GetCData(dr.GetString(0));
                                                }
                                            }
                                        }
                                        transaction.Commit();
                                    } catch (Exception) {
                                        transaction.Rollback();
                                        throw;
                                    } finally {
                                        if (connection != null && connection.State == ConnectionState.Open) {
                                            connection.Close();
                                        }
                                    }
                                }
                            }
                        }
                    }
                } catch (Exception e) {
                    // A failed lookup is stored as text on the frame, so the exception does not
                    // propagate into the application's call.
                    CurrentFrame.ActualStatement = CurrentFrame.GetCData("Retrieving executed SQL statement failed. " + e.Message);
                }
            }
        }

        /// <summary>
        /// Retrieves the execution plan for the query in the current frame.
        /// </summary>
        private void RetrieveExecutionPlan() {
            ExecutionPlanMode planModeUsed;
            string planErrorMessage;
            XmlNode planNode = GetExecutionPlan(out planModeUsed, out planErrorMessage);
            CurrentFrame.ExecutionPlan = CurrentFrame.ImportNode(planNode);
            CurrentFrame.ExecutionPlanMode = (JalroZa.ExecutionPlanMode)planModeUsed;
            CurrentFrame.ExecutionPlanError = planErrorMessage;
        }

        /// <summary>
        /// Retrieves the SQL Plan and returns it in the form of a XmlNode. Executes the command in a separate transaction.
        /// </summary>
        /// <param name="mode">receives the ExecutionPlanMode used. Reverts to estimated if the statement may modify data.</param>
        /// <param name="errorMessage">receives the error message if the plan could not be retrieved.</param>
        /// <returns>Returns the execution plan as a XmlNode (with the plan in the childnode showPlanXml).</returns>
        private XmlNode GetExecutionPlan(out ExecutionPlanMode mode, out string errorMessage) {
            mode = ExecutionPlanMode.None;
            errorMessage = null;
            XmlDocument plan = new XmlDocument();
            try {
                string sqlStatement = _currentFrame.SQLQuery.Value;
                var parameters = (from qp in _currentFrame.QueryParams select qp.Value).ToArray();

                using (TransactionScope txScope = new TransactionScope(TransactionScopeOption.Suppress)) {

                    bool discardFirstResult = false;
                    string cmdStartPlanTxt = null;
                    string cmdStopPlanTxt = null;
                    // Estimated mode is used whenever the statement may modify data, even when
                    // Actual is configured. showplan_xml compiles without executing, while
                    // statistics xml runs the statement again on a separate connection.
                    if (_executionPlanMode == ExecutionPlanMode.Estimated || StatementMayModifyData(sqlStatement)) {
                        cmdStartPlanTxt = @"set showplan_xml on;";
                        cmdStopPlanTxt = @"set showplan_xml off;";
                        discardFirstResult = false;
                        mode = ExecutionPlanMode.Estimated;
                    } else if (_executionPlanMode == ExecutionPlanMode.Actual) {
                        cmdStartPlanTxt = @"set statistics xml on;";
                        cmdStopPlanTxt = @"set statistics xml off;";
                        discardFirstResult = true;
                        mode = ExecutionPlanMode.Actual;
                    }

                    if (!string.IsNullOrEmpty(_connectionString)) {
                        using (SqlConnection connection = new SqlConnection(_connectionString)) {
                            string resultSql = QueryParameterizer.ParameterizeQuery(sqlStatement, parameters, (mode == ExecutionPlanMode.Actual));
                            connection.Open();
                            using (SqlTransaction transaction = connection.BeginTransaction(System.Data.IsolationLevel.ReadUncommitted)) {
                                using (SqlCommand cmdStartPlan = new SqlCommand(cmdStartPlanTxt, connection, transaction)) { 
                                    cmdStartPlan.ExecuteNonQuery();
                                }

                                try {
                                    using (SqlCommand cmd = new SqlCommand(resultSql, connection, transaction)) {
                                        using (SqlDataReader dr = cmd.ExecuteReader()) {
                                            if (discardFirstResult) {
                                                // With statistics xml on, the statement's own result
                                                // set comes first and the plan XML follows as the
                                                // next result set. With showplan_xml the plan is the
                                                // only result.
                                                dr.NextResult();
                                            }
                                            if (dr.Read()) {
                                                plan.LoadXml(dr.GetString(0));
                                            }
                                        }
                                    }
                                } catch (Exception e) {
                                    transaction.Rollback();
                                    throw e;
                                } finally {
                                    if (connection != null && connection.State == ConnectionState.Open) {
                                        //we autocommit statistics set onmode, so onmode won't be reset by rollback
                                        //we'll turn it off here.
                                        using (SqlCommand cmdStopPlan = new SqlCommand(cmdStopPlanTxt, connection, transaction)) {
                                            cmdStopPlan.ExecuteNonQuery();
                                        }                                            
                                        if (transaction != null) {
                                            try {
                                                transaction.Commit();
                                            } catch { }//might already be committed, in which case we don't care.
                                        }
                                        connection.Close();
                                    }
                                }
                            }
                        }
                    } else {
                        errorMessage = "Unable to retrieve the execution plan. DataContext or Connection is missing or broken.";
                    }
                }
            } catch (Exception e) {
                // Any failure, including one rethrown from the rollback branch, ends up as an
                // error message on the frame instead of an exception.
                errorMessage = "Execution plan failed: " + e.Message;
            }

            // Null when no plan row was read or retrieval failed; errorMessage then tells which.
            if (plan != null && plan.DocumentElement != null) {
                return plan.DocumentElement;
            }
            return null;
        }

        /// <summary>
        /// A very crude method that tries to find out if a T-SQL statement
        /// might modify any data.
        /// </summary>
        /// <param name="sqlStatement">The statement to check</param>
        /// <returns><code>true</code> if it cannot verify that the statement
        /// does not modify data, and <code>false</code> if it is sure that
        /// the statement won't alter data.
        /// </returns>
        private bool StatementMayModifyData(string sqlStatement) {
            bool dataMayChange = false;
            // Single statements are judged by their first 20 characters. "declare" batches are
            // scanned for keywords at line starts. For example, "select * from t" gives false, and
            // "DECLARE @p0 int\nEXEC proc" gives true.
            string commandType = sqlStatement.Substring(0, Math.Min(20, sqlStatement.Length)).ToLower();
            if (commandType.StartsWith("declare")) {
                //declare statement, check if there is exec/update/insert/delete
                string sqlStatementLower = sqlStatement.ToLower();
                if (sqlStatementLower.Contains("\nexec") || sqlStatementLower.Contains("\nupdate") || sqlStatementLower.Contains("\ninsert") || sqlStatementLower.Contains("\ndelete")) {
                    dataMayChange = true;
                }
            } else {
                //Simple check
                if (commandType.StartsWith("exec") || commandType.StartsWith("update") || commandType.StartsWith("insert") || commandType.StartsWith("delete")) {
                    dataMayChange = true;
                }
            }
            return dataMayChange;
        }

        private void Connection_Disposed(Object sender, EventArgs e) {
            // If the context or connection is already disposed, the profiler is detached directly
            // instead.
            try {
                if (_dc != null) {
                    _dc.EndProfiling();
                }
                ((SqlConnection)sender).Disposed -= _connectionDisposeHandler;
                _connectionDisposeHandler = null;
            } catch (ObjectDisposedException) {
                this.DetachProfiler();
            }
        }

        private void Connection_InfoMessage(object sender, SqlInfoMessageEventArgs e) {
            // Each message of the event is read from Errors, since e.Message joins them with the
            // platform's newline. Each is trimmed and parsed on its own; empty entries are dropped.
            string[] messages = e.Errors.Cast<SqlError>().SelectMany(error => error.Message.Split(new string[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries)).ToArray();
            foreach (string message in messages) {
                ParseMessage(message.Trim());
            }
        }

        private void ParseMessage(string message) {
            if (message.StartsWith("Table '") && message.Contains("logical reads")) {

                // An IO line marks the statement as finished. With several tables, each IO line
                // restamps the end time and roundtrip, so the last one wins.
                CurrentFrame.QueryContext.EndDateTime = DateTime.Now;
                CurrentFrame.QueryContext.TotalRoundtripTime = (int)(CurrentFrame.QueryContext.EndDateTime - CurrentFrame.QueryContext.StartDateTime).TotalMilliseconds;

                // The raw line is kept even when ParseIOMessage cannot parse it.
                CurrentFrame.AddSQLIOStatistics(message);

                TableRead tableRead = ParseIOMessage(message);
                if (tableRead != null) {
                    CurrentFrame.AddTableRead(tableRead);
                    // The totals are null until the first parsed IO line, then accumulate: lines
                    // with 12 and 30 logical reads give TotalReads 42.
                    CurrentFrame.TotalReads = (CurrentFrame.TotalReads ?? 0) + tableRead.LogicalReads;

                    CurrentFrame.TotalLOBReads = (CurrentFrame.TotalLOBReads ?? 0) + tableRead.LogicalLOBReads;
                }
                CurrentFrame.ReadyForSerialization = true;
            } else if (message.StartsWith("SQL Server parse and compile time")) {
                CurrentFrame.AddSQLTimings(message);
                // A later timing message of the same kind overwrites the earlier value.
                CurrentFrame.CompileTime = ParseCompileTime(message);
            } else if (message.StartsWith("SQL Server Execution Times")) {
                CurrentFrame.AddSQLTimings(message);
                CurrentFrame.ExecutionTime = ParseExecutionTime(message);
            } else {
                CurrentFrame.AddInfoMessage(message);
            }
        }

        private int ParseExecutionTime(string message) {
            return ParseTimeMessage(message);
        }

        private int ParseCompileTime(string message) {
            return ParseTimeMessage(message);
        }

        private int ParseTimeMessage(string message) {
            int retVal = 0;
            Regex r = new Regex(@"elapsed time = (\d+) ms", RegexOptions.Compiled);
            Match m = r.Match(message);
            if (m.Success) {
                // Yields 0 when there is no "elapsed time = N ms" match or the number overflows
                // int. "CPU time = 0 ms, elapsed time = 15 ms." gives 15.
                int.TryParse(m.Groups[1].Value, out retVal);
            }
            return retVal;
        }

        private TableRead ParseIOMessage(string message) {
            TableRead result = null;
            // The pattern must match the whole line, so a line with additional or differently
            // ordered fields yields null and only its raw text is stored. Any count that fails to
            // parse becomes 0.
            Regex r = new Regex(@"^Table '(.+)'\. Scan count (\d+), logical reads (\d+), physical reads (\d+), read-ahead reads (\d+), lob logical reads (\d+), lob physical reads (\d+), lob read-ahead reads (\d+).$", RegexOptions.Compiled);
            Match m = r.Match(message);
            if (m.Success) {
                string tableName = m.Groups[1].Value;
                int scanCount = 0;
                int.TryParse(m.Groups[2].Value, out scanCount);
                long logicalReads = 0;
                long.TryParse(m.Groups[3].Value, out logicalReads);
                long physicalReads = 0;
                long.TryParse(m.Groups[4].Value, out physicalReads);
                long readAheads = 0;
                long.TryParse(m.Groups[5].Value, out readAheads);
                long logicalLOBReads = 0;
                long.TryParse(m.Groups[6].Value, out logicalLOBReads);
                long physicalLOBReads = 0;
                long.TryParse(m.Groups[7].Value, out physicalLOBReads);
                long readAheadsLOB = 0;
                long.TryParse(m.Groups[8].Value, out readAheadsLOB);

                result = new TableRead() {
                    TableName = tableName,
                    ScanCount = scanCount,
                    LogicalReads = logicalReads,
                    PhysicalReads = physicalReads,
                    ReadAheads = readAheads,
                    LogicalLOBReads = logicalLOBReads,
                    PhysicalLOBReads = physicalLOBReads,
                    ReadAheadsLOB = readAheadsLOB,
                };
            }
            return result;
        }

        /// <summary>
        /// Adds some custom data to the current frame (or the next one if there is no current). 
        /// The data is added as the first element of the EventInfo element in the output
        /// </summary>
        /// <param name="data">Data.</param>
        public void AddCustomProfilerData(string data) {
            AddCustomProfilerData(data, false);
        }

        /// <summary>
        /// Adds some custom data to the current frame (or the next one if there is no current). 
        /// The data is added as the first element of the EventInfo element in the output
        /// </summary>
        /// <param name="data">Data.</param>
        /// <param name="sessionLevel">true if the data should be added to each frame, false if it should only be added once.</param>
        public void AddCustomProfilerData(string data, bool sessionLevel) {
            // A ready frame is written first, so the data attaches to the next query rather than
            // to the one already finished.
            if (CurrentFrame.ReadyForSerialization) {
                SerializeFrame(); //Serialize the last frame first.
            }
            CurrentFrame.AddCustomData(data);
            if (sessionLevel) ProfilerSessionCustomData = data;
        }

        /// <summary>
        /// Profiler Session custom data. Any data placed here will be added to all queries created in the current 
        /// profiling "session", which is the period while the profiler is active on this data context instance.
        /// </summary>
        public string ProfilerSessionCustomData {
            get {
                return _profilerSessionCustomData;
            }
            set {
                _profilerSessionCustomData = value;
            }
        }

        #endregion
    }
}
