/*
 * Builds DataTables whose columns mirror a model's public properties, posts the first row of such
 * a table as JSON to a configured URL on a separate thread, and appends categorized entries to a
 * text log in the user's application-data folder. StartPublish hands the table to a new thread,
 * which calls PublishData once. PublishData fills the static PublishURL, Account and License from
 * the library's config file when PublishURL is empty, copies row 0 into a DataPub1Model, then
 * serializes and POSTs it. Publishing failures and non-Created replies go to WriteToErrorLog,
 * which reports success as a bool instead of throwing.
 */
using System;
using System.Data;
using System.Linq;
using System.Threading;
using System.Reflection;
using System.Collections.Generic;
using System.Data.Common;
using System.ComponentModel;
using System.Data.SqlClient;
using System.IO;
using System.Diagnostics;
using System.Xml.Linq;
using System.Web.Script.Serialization;
using System.Net;
using System.Text;

namespace IoTIoP.Publish
{
    public static class GeneralFunctions
    {
        /// <summary>
        /// Each StartPublish call replaces this with the last table handed over. The publishing
        /// thread keeps its own reference, so a later call does not change what an earlier thread
        /// sends.
        /// </summary>
        static DataTable m_dtIotIoP; // this DataTable has predefined columns, format, sequnece for publish
        public static DataTable dtIotIoP
        {
            get { return m_dtIotIoP; }
            set { m_dtIotIoP = value; }
        }
        /// <summary>
        /// These three are shared by all publishing threads. PublishData loads them from the config
        /// file only while PublishURL is null or empty, so a caller that sets PublishURL first
        /// keeps its own URL and whatever Account and License it set.
        /// </summary>
        public static string PublishURL { get; set; }
        public static string Account { get; set; }
        public static string License { get; set; }

        // return empty DataTable with predefined fields, format, sequence
        public static DataTable New_dtIotIoP()
        {
            // Columns follow DataPub1Model's public properties, so a table from here has every
            // column PublishData reads by name (DataTypeId, s1 to s10, d1 and so on), with no
            // rows.
            return CreateDataTableFields<DataPub1Model>();
        }
        public static DataTable CreateDataTableFields<T>()
        {
            //Get the list of properties available in model class.
            var properties = typeof(T).GetProperties();

            // Create Columns for datatable 
            var dataTable = new DataTable();
            foreach (var info in properties)
            {
                // A Nullable<T> property becomes a column of T, since DataColumn takes no Nullable
                // type; an int? property gives an Int32 column.
                dataTable.Columns.Add(new DataColumn(info.Name, Nullable.GetUnderlyingType(info.PropertyType) ?? info.PropertyType));
            }
            return dataTable;
        }
        public static DataTable ObjectToDataTable(Object o)
        {
            // Gives only the schema of the object's runtime type, named after that type, with no
            // rows. Property types are used as they are, so unlike the builders above, a
            // Nullable<T> property makes Columns.Add throw.
            DataTable dt = new DataTable();
            //get all of the properties of the object
            List<PropertyInfo> pi = o.GetType().GetProperties().ToList();

            //add column for each property
            pi.ForEach(delegate (PropertyInfo info)
            {
                dt.Columns.Add(info.Name, info.PropertyType);
            });
            dt.TableName = o.GetType().Name;
            return dt;
        }
        public static DataTable CreateDataTable<T>(IEnumerable<T> list)
        {
            //Get the list of properties available in model class.
            var properties = typeof(T).GetProperties();

            // Create Columns for datatable 
            var dataTable = new DataTable();
            foreach (var info in properties)
            {
                dataTable.Columns.Add(new DataColumn(info.Name, Nullable.GetUnderlyingType(info.PropertyType) ?? info.PropertyType));
            }

            // Each row's values are read from the same properties array that made the columns, so
            // value i lands in column i. A null list makes this foreach throw.
            foreach (T entity in list)
            {
                // Crreate row and set values to it
                object[] values = new object[properties.Length];
                for (int i = 0; i < properties.Length; i++)
                {
                    values[i] = properties[i].GetValue(entity, null);
                }

                // Finally add value to datatable
                dataTable.Rows.Add(values);
            }
            return dataTable;
        }
        /// <summary>
        /// The table is handed to its own thread, so a second call before the first thread reads it
        /// publishes each table once.
        /// </summary>
        public static void StartPublish(DataTable dt)
        {
            m_dtIotIoP = dt;
            // The thread is a foreground thread, so the process stays alive until the post
            // finishes or fails.
            Thread thrd;
            thrd = new Thread(IoTIoP_NewThread);
            thrd.Start(dt);
        }
        static void IoTIoP_NewThread(object oDt)
        {
            DataTable dt = (DataTable)oDt;
            // The body runs once, for i = 0, so each thread sends one post.
            for (int i = 0; i<= 0; i++)
            {
                PublishData(ref dt);
            }
        }
        /// <summary>
        /// Returns PublishURL after a completed post and an empty string on any exception; the
        /// thread caller discards the value. Only row 0 is sent, so an empty table or a missing
        /// column throws and ends in the catch.
        /// </summary>
        static string PublishData(ref DataTable dt,
            string DataTypeId = "", string s1 = "", string s2 = "", string s3 = "",string s4 = "",string s5 = "")
        {
            try
            {
                // read settings from the library's config file
                XDocument nXDocument = XDocument.Load(Path.GetDirectoryName(Assembly.GetCallingAssembly().Location) + @"\" + "IoTIoP.Publish.dll.config");
                // The config file is loaded above on every call, before this check. If it cannot
                // be read, the post is skipped and logged even when PublishURL is already set.
                if (string.IsNullOrEmpty(GeneralFunctions.PublishURL))
                {
                    nXDocument.Element("configuration").Element("appSettings").Elements()
                        .ToList()
                        .ForEach(add =>
                        {
                            // Entries without a key attribute are passed over. With repeated keys
                            // the last one wins, since every match overwrites the property. A
                            // matching key with no value attribute throws into the catch.
                            if (add.Attribute("key") != null)
                            {
                                if (add.Attribute("key").Value == "PublishURL")
                                {
                                    GeneralFunctions.PublishURL = add.Attribute("value").Value;
                                }
                                if (add.Attribute("key").Value == "Account")
                                {
                                    GeneralFunctions.Account = add.Attribute("value").Value;
                                }
                                if (add.Attribute("key").Value == "License")
                                {
                                    GeneralFunctions.License = add.Attribute("value").Value;
                                }
                            }
                        });
                }

                // Only the fields below are taken from the table. Id, EntryDt, i1 to i5, r1 to r5
                // and d2 to d5 keep their defaults (0, 0.0 or DateTime.MinValue) and are still
                // serialized. A DBNull cell becomes an empty string through ToString.
                DataPub1Model PubData = new DataPub1Model();
                PubData.Account = Account;
                PubData.License = License;
                PubData.DataTypeId = dt.Rows[0]["DataTypeId"].ToString();
                PubData.DataSubTypeId = dt.Rows[0]["DataSubTypeId"].ToString();
                PubData.DeviceId = dt.Rows[0]["DeviceId"].ToString();
                PubData.DeviceVer = dt.Rows[0]["DeviceVer"].ToString();
                PubData.SentDt = DateTime.UtcNow;
                PubData.s1 = dt.Rows[0]["s1"].ToString();
                PubData.s2 = dt.Rows[0]["s2"].ToString();
                PubData.s3 = dt.Rows[0]["s3"].ToString();
                PubData.s4 = dt.Rows[0]["s4"].ToString();
                PubData.s5 = dt.Rows[0]["s5"].ToString();
                PubData.s6 = dt.Rows[0]["s6"].ToString();
                PubData.s7 = dt.Rows[0]["s7"].ToString();
                PubData.s8 = dt.Rows[0]["s8"].ToString();
                PubData.s9 = dt.Rows[0]["s9"].ToString();
                PubData.s10 = dt.Rows[0]["s10"].ToString();
                // A DBNull d1 cannot be converted and throws, so d1 must hold a date or a
                // convertible string.
                PubData.d1 = Convert.ToDateTime(dt.Rows[0]["d1"]);

                JavaScriptSerializer serializer = new JavaScriptSerializer();
                // JavaScriptSerializer writes DateTime values in its \/Date(milliseconds)\/ form,
                // so SentDt and d1 reach the server that way.
                var json = serializer.Serialize(PubData);
                HttpWebRequest request = (HttpWebRequest)WebRequest.Create(GeneralFunctions.PublishURL);
                request.Method = "POST";
                request.ContentType = "application/json";
                        
                // The body is UTF-8 without a byte order mark, and ContentLength is its byte count.
                request.ContentLength = Encoding.UTF8.GetByteCount(json);
 
                var writer = new StreamWriter(request.GetRequestStream(), new UTF8Encoding(false));
                writer.Write(json);
                // Closing the writer flushes the JSON into the request stream. GetResponse must
                // come after this, or the body would be incomplete.
                writer.Close();
                // Error statuses such as 4xx or 5xx make GetResponse throw a WebException, which
                // the catch logs; only replies that get past this line are checked below.
                var response = (HttpWebResponse)request.GetResponse();
                // The description is compared as text with Created, the reason phrase of status
                // 201. Any other successful reply, such as 200 OK, is logged as a warning but
                // still counts as published.
                if (response.StatusDescription != "Created")
                {
                    WriteToErrorLog(GeneralFunctions.LogCategory.Warning, response.StatusDescription);
                }
                var stream = response.GetResponseStream();
                var reader = new StreamReader(stream);
                // The reply body goes to the console only.
                Console.WriteLine(reader.ReadToEnd());
                reader.Close();
                stream.Close();
                response.Close();
                return GeneralFunctions.PublishURL;
            }
            catch (Exception ex)
            {
                WriteToErrorLog(GeneralFunctions.LogCategory.Exception, ex.ToString());
            }
            return "";
        }
        #region log file
        /// <summary>
        /// Returns false instead of throwing when the path, the file or the write fails. Debug has
        /// no branch below, so a Debug call writes nothing and still returns true.
        /// </summary>
        public static bool WriteToErrorLog(LogCategory logCategory = null, string sMsg = "", string stkTrace = "")
        {
            try
            {
                // A null category, including the default, is logged as Exception.
                if (logCategory == null)
                    logCategory = LogCategory.Exception;
                string sPathFile = Get_LogPathAndFileName();
                // Opening with OpenOrCreate and closing at once makes sure the file exists before
                // the append below.
                FileStream fs2 = new FileStream(sPathFile, FileMode.OpenOrCreate, FileAccess.ReadWrite);
                //Create a text file that will hold the log.
                StreamWriter m_streamWriter2 = new StreamWriter(fs2);
                m_streamWriter2.Close();
                fs2.Close();
                //10 important lines. Open file
                FileStream fs = new FileStream(sPathFile, FileMode.Append, FileAccess.Write);
                StreamWriter m_streamWriter = new StreamWriter(fs);
                //end 10 important lines

                string sDateTime = DateTime.Now.ToString("u");

                // Categories are compared by Value because every LogCategory property returns a
                // new instance, so reference equality would never match.
                if (logCategory.Value == LogCategory.StartProg.Value)
                {
                    m_streamWriter.WriteLine("==========================================================================================");
                    m_streamWriter.WriteLine(Assembly.GetExecutingAssembly().GetName().Name + " ~ Ver." + Assembly.GetExecutingAssembly().GetName().Version.Major + "." + Assembly.GetExecutingAssembly().GetName().Version.Minor);
                    m_streamWriter.WriteLine("Log Type: Start Program");
                    m_streamWriter.WriteLine("User Name: " + System.Environment.UserName);
                    m_streamWriter.WriteLine("Machine Name: " + System.Environment.MachineName);
                    m_streamWriter.WriteLine("OS Version: " + System.Environment.OSVersion + ", OS SP: " + Environment.OSVersion.ServicePack + ", OS Platform: " + Environment.OSVersion.Platform + "-bit" + ", OS Version String: " + Environment.OSVersion.VersionString);
                    if (sMsg != string.Empty) m_streamWriter.WriteLine("Message: " + sMsg);
                    m_streamWriter.WriteLine("Date/Time: " + sDateTime);
                    m_streamWriter.WriteLine("------------------------------------------------------------------------------------------");
                }
                else if (logCategory.Value == LogCategory.Min.Value)
                {
                    // Min writes the bare message, with no header, time or separator.
                    m_streamWriter.WriteLine(sMsg);
                }
                else if (logCategory.Value == LogCategory.Exception.Value)
                {
                    m_streamWriter.WriteLine("Log Type: Exception");
                    if (sMsg != string.Empty) m_streamWriter.WriteLine("Message: " + sMsg);
                    if (stkTrace != string.Empty) m_streamWriter.WriteLine("StackTrace: " + stkTrace);
                    m_streamWriter.WriteLine("Date/Time: " + sDateTime);
                    m_streamWriter.WriteLine("------------------------------------------------------------------------------------------");
                }
                else if (logCategory.Value == LogCategory.Info.Value)
                {
                    m_streamWriter.WriteLine("Log Type: Info");
                    if (sMsg != string.Empty) m_streamWriter.WriteLine("Message: " + sMsg);
                    m_streamWriter.WriteLine("Date/Time: " + sDateTime);
                    m_streamWriter.WriteLine("------------------------------------------------------------------------------------------");
                }
                else if (logCategory.Value == LogCategory.Warning.Value)
                {
                    m_streamWriter.WriteLine("Log Type: Warn");
                    if (sMsg != string.Empty) m_streamWriter.WriteLine("Message: " + sMsg);
                    m_streamWriter.WriteLine("Date/Time: " + sDateTime);
                    m_streamWriter.WriteLine("------------------------------------------------------------------------------------------");
                }
                else if (logCategory.Value == LogCategory.Trace.Value)
                {
                    m_streamWriter.WriteLine("Log Type: Trace");
                    if (sMsg != string.Empty) m_streamWriter.WriteLine("Message: " + sMsg);
                    m_streamWriter.WriteLine("Date/Time: " + sDateTime);
                    m_streamWriter.WriteLine("------------------------------------------------------------------------------------------");
                }
                else if (logCategory.Value == LogCategory.EndProg.Value)
                {
                    m_streamWriter.WriteLine("Log Type: End");
                    if (sMsg != string.Empty) m_streamWriter.WriteLine("Message: " + sMsg);
                    m_streamWriter.WriteLine("Date/Time: " + sDateTime);
                    m_streamWriter.WriteLine("==========================================================================================");
                }
                //10 important lines. close file
                m_streamWriter.Write("");
                // Closing the writer flushes the buffered lines to the file.
                m_streamWriter.Close();
                fs.Close();
                //end 10 important lines
                return true;
            }
            catch
            {
                return false;
            }
        }
        public static string Get_LogPathAndFileName()
        {
            // The log goes in the current user's roaming application-data folder. Its name adds
            // the executing assembly's name, so each assembly that carries this class writes its
            // own "<name> log.txt" there.
            string sFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
            if (!Directory.Exists(sFileName))
                Directory.CreateDirectory(sFileName);
            sFileName += "\\" + Assembly.GetExecutingAssembly().GetName().Name + " log.txt";
            return sFileName;
        }

        static string FormatBytes(long bytes)
        {
            // Thresholds step by 1000 but divisors by 1024. So 1500 gives 1500/1024 = 1.46KB,
            // 1000000 gives 0.95MB rather than 1000.00KB, and negative counts fall into this first
            // case.
            if (bytes < 1000) return Convert.ToString(bytes) + "B";
            if (bytes < 1000000) return String.Format("{0:#0.00}", bytes / 1024.0) + "KB";
            if (bytes < 1000000000) return String.Format("{0:#0.00}", bytes / 1048576.0) + "MB";
            else return String.Format("{0:#0.00}", bytes / 1073741824.0) + "GB";
        }
        public class LogCategory
        {
            /// <summary>
            /// The private constructor leaves the eight static properties as the only way for other
            /// code to get a category.
            /// </summary>
            private LogCategory(string value) { Value = value; }

            /// <summary>
            /// Value has a public setter, so a caller can change an instance's category; the
            /// comparisons in WriteToErrorLog use only this string.
            /// </summary>
            public string Value { get; set; }

            public static LogCategory Trace { get { return new LogCategory("Trace"); } }
            public static LogCategory Debug { get { return new LogCategory("Debug"); } }
            public static LogCategory Info { get { return new LogCategory("Info"); } }
            public static LogCategory Warning { get { return new LogCategory("Warning"); } }
            public static LogCategory Exception { get { return new LogCategory("Exception"); } }
            public static LogCategory StartProg { get { return new LogCategory("StartProg"); } }
            public static LogCategory EndProg { get { return new LogCategory("EndProg"); } }
            public static LogCategory Min { get { return new LogCategory("Min"); } }
        }
        #endregion log file
    }
}
