/*
 * Each test points GeneralFunctions.PublishURL at a local HttpListener through Listen, builds a
 * one-row table with Row, calls StartPublish and then checks what the listener receives, or that
 * nothing arrives. Listen must run before StartPublish so that the shared static URL already names
 * this test's listener. Requests are awaited with timeouts, so a publish that never arrives fails
 * the test instead of hanging it.
 */
using System;
using System.Data;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Web.Script.Serialization;
using IoTIoP.Publish;
using Xunit;

public class PublishTests
{
    static HttpListener Listen()
    {
        // Port 0 makes the system choose a free port; the socket is stopped at once so
        // HttpListener can bind that same port.
        var socket = new TcpListener(IPAddress.Loopback, 0);
        socket.Start();
        int port = ((IPEndPoint)socket.LocalEndpoint).Port;
        socket.Stop();
        var listener = new HttpListener();
        listener.Prefixes.Add("http://localhost:" + port + "/");
        listener.Start();
        GeneralFunctions.PublishURL = "http://localhost:" + port + "/";
        return listener;
    }

    static DataTable Row(object d1, string dataTypeId = "Temperature")
    {
        DataTable dt = GeneralFunctions.New_dtIotIoP();
        DataRow row = dt.NewRow();
        row["DataTypeId"] = dataTypeId;
        row["DataSubTypeId"] = "Office";
        row["DeviceId"] = "Sensor-1";
        row["DeviceVer"] = "1.0";
        row["s1"] = "21.5";
        row["s10"] = "last";
        row["d1"] = d1;
        dt.Rows.Add(row);
        return dt;
    }

    [Fact]
    public void StartPublish_Posts_The_First_Row_As_Json()
    {
        using (HttpListener listener = Listen())
        {
            // The one-second margins on each side of this window keep SentDt inside the range
            // despite clock granularity.
            DateTime before = DateTime.UtcNow.AddSeconds(-1);
            GeneralFunctions.StartPublish(Row(new DateTime(2026, 12, 1, 8, 30, 0)));

            IAsyncResult waiting = listener.BeginGetContext(null, null);
            Assert.True(waiting.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(20)));
            HttpListenerContext context = listener.EndGetContext(waiting);
            string body = new StreamReader(context.Request.InputStream).ReadToEnd();
            // Replying 201 closes the request so the publishing side gets an answer.
            context.Response.StatusCode = 201;
            context.Response.Close();

            Assert.Equal("POST", context.Request.HttpMethod);
            Assert.Equal("application/json", context.Request.ContentType);
            DataPub1Model record = new JavaScriptSerializer().Deserialize<DataPub1Model>(body);
            // s2 was never set in Row, so the expected empty string shows that unset columns are
            // posted as empty strings.
            Assert.Equal(new[] { "Temperature", "Office", "Sensor-1", "1.0", "21.5", "", "last" },
                new[] { record.DataTypeId, record.DataSubTypeId, record.DeviceId, record.DeviceVer, record.s1, record.s2, record.s10 });
            // JavaScriptSerializer returns dates as UTC, so d1 is converted back to local time to
            // match the local DateTime that was stored.
            Assert.Equal(new DateTime(2026, 12, 1, 8, 30, 0), record.d1.ToLocalTime());
            Assert.InRange(record.SentDt, before, DateTime.UtcNow.AddSeconds(1));
        }
    }

    [Fact]
    public void A_Row_Without_d1_Is_Logged_And_Not_Posted()
    {
        string log = GeneralFunctions.Get_LogPathAndFileName();
        // The log's current length is saved so that only the entry written by this publish is read
        // afterwards.
        long length = File.Exists(log) ? new FileInfo(log).Length : 0;
        using (HttpListener listener = Listen())
        {
            GeneralFunctions.StartPublish(Row(DBNull.Value));

            // Polls for at most 100 × 100 ms, which is 10 seconds, for the log to grow.
            for (int i = 0; i < 100 && (!File.Exists(log) || new FileInfo(log).Length == length); i++)
                Thread.Sleep(100);
            string entry = File.ReadAllText(log).Substring((int)length);
            Assert.StartsWith("Log Type: Exception" + Environment.NewLine + "Message: ", entry);
            Assert.Contains("InvalidCastException", entry);
            // A one-second wait that ends without a request shows that nothing was posted.
            Assert.False(listener.BeginGetContext(null, null).AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(1)));
        }
    }

    [Fact]
    public void Two_Publishes_In_A_Row_Post_Each_Table_Once()
    {
        using (HttpListener listener = Listen())
        {
            GeneralFunctions.StartPublish(Row(DateTime.Now, "Temperature"));
            GeneralFunctions.StartPublish(Row(DateTime.Now, "Humidity"));

            var posted = new System.Collections.Generic.List<string>();
            for (int i = 0; i < 2; i++)
            {
                IAsyncResult waiting = listener.BeginGetContext(null, null);
                Assert.True(waiting.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(20)));
                HttpListenerContext context = listener.EndGetContext(waiting);
                posted.Add(new JavaScriptSerializer().Deserialize<DataPub1Model>(new StreamReader(context.Request.InputStream).ReadToEnd()).DataTypeId);
                context.Response.StatusCode = 201;
                context.Response.Close();
            }
            // Sorting removes any dependence on which of the two publishes arrives first.
            posted.Sort();
            Assert.Equal(new[] { "Humidity", "Temperature" }, posted);
        }
    }
}
