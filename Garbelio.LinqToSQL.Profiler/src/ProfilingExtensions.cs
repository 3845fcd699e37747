using System;
using System.Collections.Generic;
using System.Data.Linq;
using System.IO;
using System.Linq;
using Garbelio.LinqToSQL.Profiler.Filters;

namespace Garbelio.LinqToSQL.Profiler
{
    /// <summary>
    /// Specifies whether to include the actual or estimated execution plan in the log statements
    /// </summary>
    public enum ExecutionPlanMode
    {
        /// <summary>
        /// No execution plan will be included
        /// </summary>
        None = 0,
        /// <summary>
        /// The estimated execution plan will be included
        /// </summary>
        Estimated = 1,
        /// <summary>
        /// The actual execution plan will be included
        /// </summary>
        Actual = 2
    };

    /// <summary>
    /// Extension methods for DataContext based classes to attach a LinqToSql Profiler to a data context
    /// </summary>
    public static class ProfilingExtensions
    {
        /// <summary>
        /// This maps each DataContext to its single profiler, so a second BeginProfiling call on
        /// the same context returns the existing one; every access takes _activeProfilersLock.
        /// </summary>
        private static Dictionary<DataContext, QueryProfiler> _activeProfilers = new Dictionary<DataContext, QueryProfiler>();
        private static object _activeProfilersLock = new object();


        /// <summary>
        /// Begins profiling the linq queries for this DataContext
        /// </summary>
        public static QueryProfiler BeginProfiling(this DataContext dc)
        {
            // The default output folder is an L2SProfiler subfolder of the user's personal folder.
            string outputPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "L2SProfiler");
            return dc.BeginProfiling(outputPath, null, ExecutionPlanMode.None);

        }

        /// <summary>
        /// Begins profiling the linq queries for this DataContext
        /// </summary>
        /// <param name="outputPath">Path to which to write the output log files</param>
        public static QueryProfiler BeginProfiling(this DataContext dc, string outputPath)
        {
            return dc.BeginProfiling(outputPath, null, ExecutionPlanMode.None);
        }

        /// <summary>
        /// Begins profiling the linq queries for this DataContext
        /// </summary>
        /// <param name="outputPath">Path to which to write the output log files</param>
        /// <param name="filter">Filter to use</param>
        public static QueryProfiler BeginProfiling(this DataContext dc, string outputPath, ProfilerFilter filter)
        {
            return dc.BeginProfiling(outputPath, filter, ExecutionPlanMode.None);
        }


        /// <summary>
        /// Begins profiling the linq queries for this DataContext
        /// </summary>
        /// <param name="outputPath">Path to which to write the output log files</param>
        /// <param name="filter">Filter to use</param>
        /// <param name="executionPlanMode">Determines if and which execution plan to log</param>
        public static QueryProfiler BeginProfiling(this DataContext dc, string outputPath, ProfilerFilter filter, ExecutionPlanMode executionPlanMode)
        {
            return dc.BeginProfiling(outputPath, filter, executionPlanMode, false);
        }

        /// <summary>
        /// Begins profiling the linq queries for this DataContext
        /// </summary>
        /// <param name="dc">DataContext to profile</param>
        /// <param name="outputPath">Path to which to write the output log files</param>
        /// <param name="filter">Filter to use</param>
        /// <param name="executionPlanMode">Determines if and which execution plan to log</param>
        /// <param name="asyncLogging">True to switch to async logging behavior</param>
        public static QueryProfiler BeginProfiling(this DataContext dc, string outputPath, ProfilerFilter filter, ExecutionPlanMode executionPlanMode, bool asyncLogging)
        {
            // The actual statement is retrieved only when an execution plan is requested.
            return dc.BeginProfiling(outputPath, filter, executionPlanMode,
                                        executionPlanMode != ExecutionPlanMode.None, asyncLogging);
        }


        /// <summary>
        /// Begins profiling the linq queries for this DataContext
        /// </summary>
        /// <param name="dc">The datacontext for which to log Linq 2 Sql Queries</param>
        /// <param name="outputPath">The path to which to output the log files</param>
        /// <param name="filter">The filter object to use for determining whether or not entries should be written to the logs</param>
        /// <param name="executionPlanMode">The execution plan mode to use for this profiling session. A distinct QueryProfiler object is returned for each <see cref="System.Data.Linq.DataContext"/></param>
        /// <param name="retrieveActualStatement">Specifies whether the actual statement should be retrieved from a parameterized query</param>
        /// <param name="asyncLogging">Specifies whether queries are logged asynchronously (better performance). Disable if using in ASP.NET or when exceptions are encountered during logging.</param>
        /// <returns>The QueryProfiler object that was created</returns>
        /// <seealso cref="Garbelio.LinqToSQL.Profiler.ExecutionPlanMode">Note: If you pass ExecutionPlanMode.Actual, the query may be executed twice to get the actual execution plan</seealso>
        /// <remarks>If no settings file is found, the default behavior can be tweaked using parameters provided to this function. Note however that if a settings file is found, any parameters passed to this function are ignored.</remarks>
        public static QueryProfiler BeginProfiling(this DataContext dc, string outputPath, ProfilerFilter filter, ExecutionPlanMode executionPlanMode, bool retrieveActualStatement, bool asyncLogging)
        {
            Properties.Settings settings = new Properties.Settings();
            // When UseSettings is on, the settings replace the output path, the plan mode and
            // async logging, and the filter too if FilterName is set, whatever the caller passed.
            if (settings.UseSettings)
            {
                outputPath = settings.OutputPath;
                int token = outputPath.IndexOf("%personalfolder%", StringComparison.OrdinalIgnoreCase);
                if (token >= 0)
                    outputPath = outputPath.Remove(token, "%personalfolder%".Length).Insert(token, Environment.GetFolderPath(Environment.SpecialFolder.Personal));

                if (!string.IsNullOrEmpty(settings.FilterName))
                {
                    Type t = Type.GetType(settings.FilterName);
                    object[] parameters = null;
                    if (!string.IsNullOrEmpty(settings.FilterParams))
                    {
                        // Each comma-separated value that parses as an int is passed as an int and
                        // otherwise as a string, so "1000,True" yields the arguments 1000 and
                        // "True", and the second one will not match a bool parameter.
                        string[] sParams = settings.FilterParams.Split(',');
                        parameters = new object[sParams.Length];
                        for (int i = 0; i < sParams.Length; i++)
                        {
                            int iVal = 0;
                            if (int.TryParse(sParams[i], out iVal))
                                parameters[i] = iVal;
                            else
                                parameters[i] = sParams[i];
                        }
                    }

                    try
                    {
                        // Any failure here, such as an unknown type name, no matching constructor
                        // or a type that is not a ProfilerFilter, is caught below and turns
                        // logging off instead of throwing.
                        filter = (ProfilerFilter)Activator.CreateInstance(t, parameters);
                    }
                    catch
                    {
                        //missing type or constructor for specified filter type 
                        //use ProfilerFilterDisabled instead so no log entries get written at all
                        filter = new Filters.ProfilerFilterDisabled();
                    }
                }

                // Matching is exact and case-sensitive; any other value, including empty, means no
                // plan.
                switch (settings.ExecutionPlanMode)
                {
                    case "Estimated":
                        executionPlanMode = ExecutionPlanMode.Estimated;
                        break;
                    case "Actual":
                        executionPlanMode = ExecutionPlanMode.Actual;
                        break;
                    default:
                        executionPlanMode = ExecutionPlanMode.None;
                        break;
                }

                asyncLogging = settings.AsyncLogging;
            }


            // The check comes before registration so that a disposed context never gets into the
            // dictionary.
            if (dc.IsDisposed())
                throw new ObjectDisposedException(dc.GetType().Name);

            QueryProfiler ret = null;

            bool createNew = false;
            // The profiler is built and registered under the lock, so two threads starting on the
            // same context at once get the same profiler.
            lock (_activeProfilersLock)
            {
                if (_activeProfilers.ContainsKey(dc))
                    ret = _activeProfilers[dc];
                else
                {
                    createNew = true;
                    ret = new QueryProfiler(dc, outputPath, filter, executionPlanMode,
                                            asyncLogging, true, retrieveActualStatement);
                    _activeProfilers.Add(dc, ret);
                }
            }
            if (createNew)
            {
                // The profiler is attached only after it is registered, so EndProfiling can
                // already find it.
                ret.AttachProfiler();
            }

            return ret;
        }

        /// <summary>
        /// Stop profiling a DataContext
        /// </summary>
        public static void EndProfiling(this QueryProfiler profiler)
        {
            try
            {
                // This goes through the DataContext overload so the dictionary entry is removed
                // along with the detach.
                if (profiler != null && profiler.DataContext != null)
                    profiler.DataContext.EndProfiling();
            }
            catch (ObjectDisposedException)
            {
                // If the context is disposed, the profiler is detached directly; its entry was
                // already removed.
                try
                {
                    profiler.DetachProfiler();
                }
                catch
                {
                    //detaching the profiler failed, probably because the DataContext was disposed
                }

            }
        }

        /// <summary>
        /// Stop profiling a DataContext
        /// </summary>
        public static void EndProfiling(this DataContext dc)
        {
            if (dc != null)
            {
                lock (_activeProfilersLock)
                {
                    if (_activeProfilers.ContainsKey(dc))
                    {
                        QueryProfiler profiler = _activeProfilers[dc];
                        // The removal and the detach happen under the same lock, so
                        // GetActiveProfiler never returns a profiler that has already been
                        // detached, and a detach that throws leaves no entry behind.
                        _activeProfilers.Remove(dc);
                        profiler.DetachProfiler();
                    }
                }
            }
        }

        /// <summary>
        /// Gets the active query profiler for a DataContext
        /// </summary>
        public static QueryProfiler GetActiveProfiler(this DataContext dc)
        {
            lock (_activeProfilersLock)
            {
                if (_activeProfilers.ContainsKey(dc))
                    return _activeProfilers[dc];
                else
                    return null;
            }
        }
    }
}
