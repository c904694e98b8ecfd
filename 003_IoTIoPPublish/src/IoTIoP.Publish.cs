/*
 * Holds one published record: account and license, device and data type identifiers, send and
 * entry times, and ten string, five int, five double and five DateTime slots. Its property list
 * sets the columns of tables from New_dtIotIoP, and PublishData serializes an instance of it as
 * the JSON body.
 */
using System;

namespace IoTIoP.Publish
{
    public class DataPub1Model
    {
        public int Id { get; set; }
        public string Account { get; set; }
        public string License { get; set; }
        public string DataTypeId { get; set; }
        public string DataSubTypeId { get; set; }
        public string DeviceId { get; set; }
        public string DeviceVer { get; set; }
        /// <summary>
        /// PublishData sets this to DateTime.UtcNow at posting time; a SentDt column in the table
        /// is not read.
        /// </summary>
        public DateTime SentDt { get; set; }
        public DateTime EntryDt { get; set; }
        public string s1 { get; set; }
        public string s2 { get; set; }
        public string s3 { get; set; }
        public string s4 { get; set; }
        public string s5 { get; set; }
        public string s6 { get; set; }
        public string s7 { get; set; }
        public string s8 { get; set; }
        public string s9 { get; set; }
        public string s10 { get; set; }
        public int i1 { get; set; }
        public int i2 { get; set; }
        public int i3 { get; set; }
        public int i4 { get; set; }
        public int i5 { get; set; }
        public double r1 { get; set; }
        public double r2 { get; set; }
        public double r3 { get; set; }
        public double r4 { get; set; }
        public double r5 { get; set; }
        /// <summary>
        /// PublishData fills only d1 of these five; the rest serialize as DateTime.MinValue.
        /// </summary>
        public DateTime d1 { get; set; }
        public DateTime d2 { get; set; }
        public DateTime d3 { get; set; }
        public DateTime d4 { get; set; }
        public DateTime d5 { get; set; }
    }
}
