// A stand-in for the IoTIoP server, which these machines lack: not that server, only what a publish
// needs of it. It listens on localhost at the port given, takes each POSTed DataPub1Model record as
// JSON, gives it the next Id and an EntryDt, appends it as a line of JSON to the file given and
// answers 201 Created with the stored record; a body that is not such JSON gets 400 Bad Request.
// It checks no account or licence.
// Usage: IoTIoPServer.exe PORT RECORDS_FILE
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Web.Script.Serialization;
using IoTIoP.Publish;

static class Program
{
    static void Main(string[] args)
    {
        string recordsFile = args[1];
        int lastId = File.Exists(recordsFile) ? File.ReadLines(recordsFile).Count() : 0;
        var serializer = new JavaScriptSerializer();
        var listener = new HttpListener();
        listener.Prefixes.Add("http://localhost:" + int.Parse(args[0]) + "/");
        listener.Start();
        Console.WriteLine("IoTIoP server stand-in listening on " + listener.Prefixes.First());
        while (true)
        {
            HttpListenerContext context = listener.GetContext();
            string answer;
            try
            {
                string body = new StreamReader(context.Request.InputStream).ReadToEnd();
                DataPub1Model record = serializer.Deserialize<DataPub1Model>(body);
                if (context.Request.HttpMethod != "POST" || record == null)
                    throw new ArgumentException("Not a POST of a record");
                record.Id = ++lastId;
                record.EntryDt = DateTime.UtcNow;
                answer = serializer.Serialize(record);
                File.AppendAllText(recordsFile, answer + Environment.NewLine);
                context.Response.StatusCode = 201;
                context.Response.StatusDescription = "Created";
            }
            catch (Exception ex) when (ex is ArgumentException || ex is InvalidOperationException)
            {
                answer = ex.Message;
                context.Response.StatusCode = 400;
                context.Response.StatusDescription = "Bad Request";
            }
            Console.WriteLine(context.Response.StatusCode + " " + answer);
            byte[] bytes = Encoding.UTF8.GetBytes(answer);
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
            context.Response.Close();
        }
    }
}
