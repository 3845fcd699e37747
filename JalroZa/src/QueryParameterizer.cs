using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace JalroZa
{
    /// <summary>
    /// Class to create parameterized queries from SQL queries with parameter output from the ADO.NET tracing.
    /// </summary>
    internal class QueryParameterizer
    {
        private static Regex _paramParser = new Regex(@"^-- (@[\d\w]+): Input (\w*) \(Size[ ]?=[ ]?(-?\d+);[ ]?Prec[ ]?=[ ]?(\d+);[ ]?Scale[ ]?=[ ]?(\d+)\) \[(.*)]$",
            RegexOptions.Compiled);
        /// <summary>
        /// The leading space is part of the pattern, so a reference directly after "(", "," or at
        /// the very start of the text is not found. Matches are trimmed before use.
        /// </summary>
        private static Regex _paramFinder = new Regex(@"( @[\w\d]+)", RegexOptions.Compiled);

        /// <summary>
        /// Parameterizes the query by generating a wrapper, containing parameter definitions and assignments. Adding the parameters to a query can be done
        /// using both the exec sp_executesql format and inline execution format.
        /// </summary>
        /// <param name="sqlQuery">The SQL query text.</param>
        /// <param name="parameters">The array containing parameter definitions
        /// (the parameter output from the SqlCommand_ExecuteReader etc. events in the profiler).</param>
        /// <param name="useSPExecute">If set to <see langword="true" />, the output query will use the exec sp_executesql format,
        /// otherwise the inline execution format is used.</param>
        /// <returns>The parameterized query.</returns>
        public static string ParameterizeQuery(string sqlQuery, string[] parameters, bool useSPExecute)
        {
            return ParameterizeQuery(sqlQuery, parameters, useSPExecute, null, null);
        }

        /// <summary>
        /// Parameterizes the query by generating a wrapper, containing parameter definitions and assignments. Adding the parameters to a query can be done
        /// using both the exec sp_executesql format and inline execution format.
        /// </summary>
        /// <param name="sqlQuery">The SQL query text.</param>
        /// <param name="parameters">The array containing parameter definitions
        /// (the parameter output from the SqlCommand_ExecuteReader etc. events in the profiler).</param>
        /// <param name="useSPExecute">If set to <see langword="true" />, the output query will use the exec sp_executesql format,
        /// otherwise the inline execution format is used.</param>
        /// <param name="preStatement">An optional SQL statement that will be added before the query.</param>
        /// <param name="postStatement">An optional SQL statement that will be added after the query.</param>
        /// <returns>The parameterized query.</returns>
        public static string ParameterizeQuery(string sqlQuery, string[] parameters, bool useSPExecute, string preStatement, string postStatement)
        {
            string start = sqlQuery.Substring(0, Math.Min(20, sqlQuery.Length)).Trim().ToLower();
            // A query that already begins with exec is never wrapped in sp_executesql, even when
            // that format is requested. It goes through the inline format instead.
            if (useSPExecute && !start.StartsWith("exec") && !start.StartsWith("execute"))
                return ParameterizeQuerySPExecute(sqlQuery, parameters, preStatement, postStatement);
            else
                return ParameterizeQueryAdhoc(sqlQuery, parameters, preStatement, postStatement);
        }

        /// <summary>
        /// Constructs a parameterized query using the inline execution format.
        /// </summary>
        /// <param name="sqlQuery">The text SQL query that doesn't contain definitions or assignment for its parameters.</param>
        /// <param name="parameters">The array containing parameter definitions
        /// (the parameter output from the SqlCommand_ExecuteReader etc. events in the profiler).</param>
        /// <returns>The parameterized query.</returns>
        private static string ParameterizeQueryAdhoc(string sqlQuery, string[] parameters, string preStatement, string postStatement)
        {
            StringBuilder paramDef = new StringBuilder(); // Parameter declarations
            StringBuilder paramSet = new StringBuilder(); // Parameter setting
            List<string> definedParams = new List<string>(); // The parameters for which we've already created declarations.

            // Parameters defined with a type output.
            foreach (string param in parameters)
            {
                // Parse the passed in parameter
                Match match = _paramParser.Match(param);
                // A line that doesn't match the trace format gets neither a declaration nor an
                // assignment.
                if (match.Success)
                {
                    var paramName = match.Groups[1].Value;
                    var paramType = match.Groups[2].Value;
                    int paramSize = 0;
                    // The pattern admits digits with an optional minus (-1 is "(max)") here, so
                    // TryParse fails only on overflow, which leaves 0.
                    Int32.TryParse(match.Groups[3].Value, out paramSize);
                    int paramPrecision = 0;
                    Int32.TryParse(match.Groups[4].Value, out paramPrecision);
                    int paramScale = 0;
                    Int32.TryParse(match.Groups[5].Value, out paramScale);
                    var paramValue = match.Groups[6].Value;

                    // text, ntext and image can't be used for local variables, so they are
                    // declared as the matching (max) types. Size -1 is what produces "(max)".
                    switch (paramType.ToLower())
                    {
                        case "text":
                            paramType = "varchar";
                            paramSize = -1;
                            break;
                        case "ntext":
                            paramType = "nvarchar";
                            paramSize = -1;
                            break;
                        case "image":
                            paramType = "varbinary";
                            paramSize = -1;
                            break;
                    }

                    // All declarations come before any assignment, so every set refers to a
                    // variable that already exists.
                    paramDef.AppendLine("declare " + paramName + " " + TypeAppendSizePrecScale(paramType, paramSize, paramPrecision, paramScale) + ";");
                    paramSet.AppendLine("set " + paramName + " = " + TypeQuote(paramValue, paramType) + ";");
                    definedParams.Add(paramName);          
                }
            }

            // Now we declare the parameters that haven't already been declared using sql_variant.
            foreach (Match m in _paramFinder.Matches(sqlQuery))
            {
                // Trimmed to drop the captured leading space, so the name compares equal to the
                // entries in definedParams.
                var p = m.Value.Trim();
                if (!definedParams.Contains(p))
                {
                    // These get no set line and so keep the NULL a new variable starts with.
                    paramDef.AppendLine("declare " + p + " sql_variant;");
                    definedParams.Add(p);
                }
            }

            StringBuilder builder = new StringBuilder();
            builder.AppendLine(paramDef.ToString());
            builder.AppendLine(paramSet.ToString());
            if (preStatement != null)
                builder.AppendLine(preStatement);
            builder.AppendLine(sqlQuery);
            if (postStatement != null)
                builder.AppendLine(postStatement);
            return builder.ToString();
        }

        /// <summary>
        /// Constructs a parameterized query using the exec sp_executesql format.
        /// </summary>
        /// <param name="sqlQuery">The text SQL query that doesn't contain definitions or assignment for its parameters.</param>
        /// <param name="parameters">The array containing parameter definitions
        /// (the parameter output from the SqlCommand_ExecuteReader etc. events in the profiler).</param>
        /// <returns>The parameterized query.</returns>
        private static string ParameterizeQuerySPExecute(string sqlQuery, string[] parameters, string preStatement, string postStatement)
        {
            StringBuilder sql = new StringBuilder();
            if (preStatement != null)
                sql.AppendLine(preStatement);
            sql.Append("exec sp_executesql N'");
            sql.Append(sqlQuery.Replace("'", "''"));
            sql.Append("', ");

            // Builds the declaration argument and the assignments, e.g. N'@p1 Int', @p1 = 5.
            StringBuilder paramDef = new StringBuilder("N'");
            StringBuilder paramSet = new StringBuilder();
            bool outputParameters = false;

            List<string> definedParams = new List<string>(); // The parameters for which we've already created declarations.

            // Parameters defined with a type output.
            foreach (string param in parameters)
            {
                Match match = _paramParser.Match(param);
                if (match.Success)
                {
                    var paramName = match.Groups[1].Value;
                    var paramType = match.Groups[2].Value;
                    int paramSize = 0;
                    Int32.TryParse(match.Groups[3].Value, out paramSize);
                    int paramPrecision = 0;
                    Int32.TryParse(match.Groups[4].Value, out paramPrecision);
                    int paramScale = 0;
                    Int32.TryParse(match.Groups[5].Value, out paramScale);
                    var paramValue = match.Groups[6].Value;

                    paramDef.Append(paramName + " " + TypeAppendSizePrecScale(paramType, paramSize, paramPrecision, paramScale) + ", ");
                    paramSet.Append(paramName + " = " + TypeQuote(paramValue, paramType) + ", ");
                    definedParams.Add(paramName);
                    outputParameters = true;
                }
            }

            // Now we declare the parameters that haven't already been declared using sql_variant.
            foreach (Match m in _paramFinder.Matches(sqlQuery))
            {
                var p = m.Value.Trim();
                if (!definedParams.Contains(p))
                {
                    paramDef.Append(p + " sql_variant, ");
                    // Unknown parameters are passed as null, so every declared name also receives
                    // a value.
                    paramSet.Append(p + " = null, ");
                    definedParams.Add(p);
                    outputParameters = true;
                }
            }

            if (outputParameters)
            {
                // outputParameters is only set after an entry was appended to both builders, so
                // each of them ends with the ", " removed here.
                paramDef.Remove(paramDef.Length - 2, 2);
                paramSet.Remove(paramSet.Length - 2, 2);
                paramDef.Append("', ");
            }
            else
            {
                // With no parameters the call ends as exec sp_executesql N'...', N''; which has an
                // empty declaration list.
                paramDef.Append("'");
            }

            sql.Append(paramDef.ToString());
            sql.Append(paramSet.ToString());
            sql.Append(";");
            if (postStatement != null)
                sql.Append(postStatement);
            return sql.ToString();
        }

        /// <summary>
        /// Examples: decimal with Prec = 18, Scale = 2 gives decimal(18,2). nvarchar with Size = 50
        /// gives nvarchar(50), Size -1 gives nvarchar(max), and Size 0 gives plain nvarchar.
        /// </summary>
        private static string TypeAppendSizePrecScale(string paramType, int paramSize, int paramPrecision, int paramScale)
        {
            string type = paramType.Trim().ToLower();
            switch (type)
            {
                case "decimal":
                case "numeric":
                    // numeric is always written as decimal. With precision 0 no precision or scale
                    // is added.
                    return "decimal" + (paramPrecision > 0 ? "(" + paramPrecision + "," + paramScale + ")" : "");
                case "varbinary":
                case "varchar":
                case "nvarchar":
                case "char":
                case "nchar":
                    // Returns the type as it was traced, not the lower-cased form used for
                    // matching.
                    return paramType + (paramSize > 0 ? "(" + paramSize + ")" : (paramSize == -1 ? "(max)" : ""));
                case "variant":
                    return "sql_variant";
                case "timestamp":
                    return "rowversion";
                case "sysname":
                    return paramType + (paramSize > 0 ? "(" + paramSize + ")" : (paramSize == -1 ? "(max)" : ""));
                // hierarchyid, geometry and geography are declared as string or binary types, and
                // TypeQuote passes their values as quoted literals.
                case "hierarchyid":
                    return "nvarchar(max)";
                case "geometry":
                case "geography":
                    return "varbinary(max)";
                default:
                    return paramType;
            }
        }

        private static string TypeQuote(string value, string type)
        {
            // Only the exact text "Null" becomes SQL NULL. "null" or "NULL" fall through to the
            // type rules.
            if (value == "Null")
                return value;

            string cleantype = type.Trim().ToLower();
            switch (cleantype)
            {
                case "nvarchar":
                case "nchar":
                case "ntext":
                case "hierarchyid":
                case "sysname":
                    return "N'" + value.Replace("'", "''") + "'";
                case "varchar":
                case "char":
                case "datetime":
                case "datetime2":
                case "date":
                case "time":
                case "datetimeoffset":
                case "uniqueidentifier":
                case "smalldatetime":
                case "binary":
                case "text":
                case "geometry":
                case "geography":
                case "varbinary":
                case "xml":
                    // Dates, GUIDs, binary, spatial and xml values are passed as quoted strings
                    // for the server to convert. Embedded single quotes are doubled.
                    return "'" + value.Replace("'", "''") + "'";
                case "bit":
                    // true and yes become 1, false and no become 0, ignoring case. Any other value
                    // is passed through unchanged.
                    switch (value.ToLower())
                    {
                        case "true":
                            return "1";
                        case "false":
                            return "0";
                        case "yes":
                            return "1";
                        case "no":
                            return "0";
                        default:
                            return value;
                    }
                // Numeric and unlisted types are inserted verbatim, without quotes.
                default: return value;
            }
        }
    }
}
