// Publishes one record to the IoTIoP server that IoTIoP.Publish.dll.config names.
// Usage: IoTIoPPublishExample.exe [DataTypeId DataSubTypeId DeviceId DeviceVer s1 ... s10 d1]
// Without arguments it sends sample values; columns left out stay empty.
using System;
using System.Data;
using IoTIoP.Publish;

static class Program
{
    static void Main(string[] args)
    {
        string[] columns = { "DataTypeId", "DataSubTypeId", "DeviceId", "DeviceVer", "s1", "s2", "s3", "s4", "s5", "s6", "s7", "s8", "s9", "s10", "d1" };
        string[] values = args.Length > 0 ? args : new[] { "Temperature", "Office", "Sensor-1", "1.0", "21.5", "C", "", "", "", "", "", "", "", "", DateTime.Now.ToString("s") };

        DataTable dt = GeneralFunctions.New_dtIotIoP();
        DataRow row = dt.NewRow();
        for (int i = 0; i < Math.Min(values.Length, columns.Length); i++)
            row[columns[i]] = values[i];
        dt.Rows.Add(row);

        // The publishing thread is a foreground thread: the program ends when it has.
        GeneralFunctions.StartPublish(dt);
    }
}
