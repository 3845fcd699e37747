namespace JalroZa
{
    using System;
    using System.Xml.Serialization;
    using System.IO;
    using System.Net;
    using System.IO.Compression;
    using System.Net.Cache;

    /// <summary>
    /// Writes out a <see cref="QueryInformation"/> instance as an XML file, 
    /// either to a file or a web service endpoint (depending on the provided URL)
    /// </summary>
    static class QueryInfoSerializer
    {
        /// <summary>
        /// If more than <see cref="MaxLogFailures"/> Exceptions occur 
        /// while logging a query, we disable logging completely (for the remainder of the application run).
        /// This is to avoid lagging the process. This also is an indication
        /// that something is very wrong with the output path (e.g. no rights, service not responding, etc)
        /// </summary>
        private const int MaxLogFailures = 10;
        private static int _logFailures;

        internal static void Serialize(QueryInformation queryInfo, string outputPath, bool asyncLogging, bool compressionEnabled)
        {
            // Once the failure count reaches MaxLogFailures, every later call returns without
            // writing anything.
            if (_logFailures < MaxLogFailures)
            {
                try
                {
                    // The path and the compression setting are stored on the instance because a
                    // queued work item receives only this object.
                    queryInfo.OutputPath = outputPath;
                    queryInfo.CompressionEnabled = compressionEnabled;

                    // When fewer than 10% of pool threads are free, the query is written on the
                    // calling thread instead of waiting for a pool thread.
                    if (asyncLogging && !IsThreadPoolSaturated())
                    {
                        System.Threading.ThreadPool.QueueUserWorkItem(AsyncSerialize, queryInfo);
                    }
                    else
                    {
                        InternalSerialize(queryInfo, compressionEnabled);
                    }
                }
                catch (Exception ex)
                {
                    queryInfo.SetLogErrorMessage("Serialize", ex.Message, ex);
                    _logFailures++;
                }
            }
        }

        /// <summary>
        /// Checks if we can currently use a (free) ThreadPool worker or IO handler thread.
        /// </summary>
        /// <returns>True if the thread pool is "under pressure" (less than 10% of its worker or IO threads available), otherwise false.</returns>
        private static bool IsThreadPoolSaturated()
        {
            int worker, iocp, maxWorker, maxIocp;
            
            System.Threading.ThreadPool.GetAvailableThreads(out worker, out iocp);
            System.Threading.ThreadPool.GetMaxThreads(out maxWorker, out maxIocp);
            // With a maximum of 1000 worker threads, fewer than 100 available counts as saturated.
            // The same rule applies to IO threads.
            if (worker < maxWorker * 0.1 
                || iocp < maxIocp * 0.1)
            {
                return true;
            }
            return false;
        }

        private static void InternalSerialize(QueryInformation queryInfo, bool compressionEnabled)
        {
            Stream outputFileStream = null;
            Stream stream = null;
            try
            {
                HttpWebRequest webReq = null;
                bool webOutput = false;

                string outputPath = queryInfo.OutputPath;
                if (outputPath.StartsWith("http") || outputPath.StartsWith("https"))
                {
                    webReq = (HttpWebRequest)WebRequest.Create(outputPath);
                    // This sets a 10-second limit, so an unresponsive collector fails the write
                    // instead of blocking for a long time.
                    webReq.Timeout = 10000;
                    webReq.Method = "POST";
                    if (compressionEnabled)
                    {
                        webReq.ContentType = @"application/x-gzip";
                    }
                    else
                    {
                        webReq.ContentType = @"text/xml";
                    }
                    webReq.UserAgent = @"JalroZa";
                    webReq.KeepAlive = true;
                    webReq.CachePolicy = new RequestCachePolicy(RequestCacheLevel.NoCacheNoStore);
                    webReq.Proxy = WebRequest.GetSystemWebProxy();

                    outputFileStream = webReq.GetRequestStream();
                    webOutput = true;
                }
                else
                {
                    DateTime utcStart = queryInfo.QueryContext.StartDateTime.ToUniversalTime();
                    // Entries are bucketed by the query's UTC start time. A query started at
                    // 14:05:09.123 UTC goes into <OutputPath>\yyyyMMdd\14\05.
                    string profilerEntryDirectory = Path.Combine(queryInfo.OutputPath, utcStart.ToString("yyyyMMdd") + @"\" + utcStart.ToString("HH") + @"\" + utcStart.ToString("mm"));
                    if (!Directory.Exists(profilerEntryDirectory))
                    {
                        Directory.CreateDirectory(profilerEntryDirectory);
                    }
                    // For that example the file is named frame_140509_123_ followed by the first 8
                    // characters of EntryID and .L2SProfiler.
                    string fileName = Path.Combine(profilerEntryDirectory, @"frame_" + utcStart.ToString("HHmmss_fff") + @"_" + queryInfo.EntryID.ToString().Substring(0, 8) + @".L2SProfiler");
                    outputFileStream = new FileStream(fileName, FileMode.Create, FileAccess.Write);

                    // dump the execution plan (if any) in a separate file.
                    if (queryInfo.ExecutionPlan != null && queryInfo.ExecutionPlan.OwnerDocument != null)
                    {
                        // Appending the plan to its own OwnerDocument makes it the document's
                        // root, so Save writes it out as a standalone .sqlplan file next to the
                        // query file.
                        queryInfo.ExecutionPlan.OwnerDocument.AppendChild(queryInfo.ExecutionPlan);
                        queryInfo.ExecutionPlan.OwnerDocument.Save(fileName + @".sqlplan");
                        // Clearing the plan keeps the XmlSerializer below from writing it into the
                        // main file as well.
                        queryInfo.ExecutionPlan = null; // avoid writing it twice.
                    }
                }

                if (compressionEnabled)
                {
                    stream = new GZipStream(outputFileStream, CompressionMode.Compress);
                }
                else
                {
                    stream = outputFileStream;
                }

                XmlSerializer serializer = new XmlSerializer(typeof(QueryInformation), @"http://www.garbelio.com/dbmltools/L2SProfiler/" );
                serializer.Serialize(stream, queryInfo);
                stream.Flush();
                // Closing the GZipStream writes the gzip trailer and closes the underlying stream.
                // For web output the request body has to be complete before GetResponse is called
                // below.
                stream.Close();
                // When compression is off, stream and outputFileStream are the same object, so it
                // is closed only once.
                if (outputFileStream != null && outputFileStream != stream)
                {
                    outputFileStream.Close();
                }

                if (webOutput)
                {
                    HttpWebResponse response = (HttpWebResponse)webReq.GetResponse();
                    // Any status other than 200 is treated as a failed write, so it counts toward
                    // MaxLogFailures in the catch below.
                    if (response.StatusCode != HttpStatusCode.OK)
                    {
                        response.Close();
                        throw new LoggingFailedException();
                    }
                    try
                    {
                        response.Close();
                    }
                    catch { }
                }
            }
            catch (Exception ex)
            {
                queryInfo.SetLogErrorMessage("Writer", ex.Message, ex);
                // Write failures are recorded on the query rather than thrown, so logging never
                // surfaces exceptions to the host.
                _logFailures++;
            }
            finally
            {
                // A write that failed part way still releases the file or request stream.
                try
                {
                    if (stream != null)
                        stream.Close();
                    if (outputFileStream != null)
                        outputFileStream.Close();
                }
                catch { }
            }
        }


        /// <summary>
        /// Serializes the provided query information instance asynchronously.
        /// </summary>
        /// <param name="stateInfo">A <see cref="QueryInformation"/>.</param>
        internal static void AsyncSerialize(object stateInfo)
        {
            QueryInformation q = (QueryInformation)stateInfo;
            // The compression setting is read from the instance, because the work item carries
            // only this object.
            InternalSerialize(q, q.CompressionEnabled);
        }
    }
}
