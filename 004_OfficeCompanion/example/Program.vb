Imports Office_Companion

''' <summary>
''' Records today's computer hours in a SQLite database and prints what it holds.
''' Usage: OfficeCompanionExample.exe DATABASE_FILE PASSWORD HOURS [NEW_PASSWORD]
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        ' The full path is split into a folder ending in a separator and a bare file name, the
        ' form the clsSQLite calls below take, while clsSQLite_Local takes one connection string.
        Dim sFile As String = IO.Path.GetFullPath(args(0))
        Dim sFolder As String = IO.Path.GetDirectoryName(sFile) & IO.Path.DirectorySeparatorChar
        Dim sName As String = IO.Path.GetFileName(sFile)
        Dim sPassword As String = args(1)

        Dim cSQLite As New clsSQLite_Local("Data Source=" & sFile & ";Version=3;Password=" & sPassword & ";")
        ' Start, hours and end run in this order; when this runs twice on one day, the tests show
        ' the first start time kept and the hours replaced.
        cSQLite.CreateNewDatabaseAndTable(sFolder, sName, sPassword)
        cSQLite.Insert_Start_Time()
        ' InvariantCulture makes "7.5" parse as seven and a half whatever the machine's culture.
        cSQLite.Updatedata(Double.Parse(args(2), Globalization.CultureInfo.InvariantCulture))
        cSQLite.Insert_End_Time()
        PrintToday(cSQLite)
        Console.WriteLine("Total time this week: " & cSQLite.Get_Total_Time_This_Week())
        For Each oTable As DataRow In clsSQLite.GetSchemaTables(sFolder, sName, sPassword).Rows
            Console.WriteLine("Table " & oTable("TABLE_NAME").ToString & ": " & String.Join(", ", clsSQLite.GetSchemaColumns(sFolder, sName, sPassword, oTable("TABLE_NAME").ToString).Rows.Cast(Of DataRow).Select(Function(r) r("COLUMN_NAME").ToString)))
        Next

        If args.Length > 3 Then
            ' Only when the change succeeds is the database opened again with the new password,
            ' showing that today's rows can still be read.
            If clsSQLite.ChangePassword(sFolder, sName, sPassword, args(3)) Then
                Console.WriteLine("Password changed.")
                PrintToday(New clsSQLite_Local("Data Source=" & sFile & ";Version=3;Password=" & args(3) & ";"))
            End If
        End If
    End Sub

    Private Sub PrintToday(ByVal cSQLite As clsSQLite_Local)
        ' Matching on Day_Of_Year alone also prints rows left from the same day of earlier years.
        Dim dt As DataTable = cSQLite.GetDataTable("SELECT * FROM Estimated_Hours WHERE Day_Of_Year = @Day_Of_Year", New KeyValuePair(Of String, Object)("Day_Of_Year", Today.DayOfYear))
        For Each oRow As DataRow In dt.Rows
            Console.WriteLine(String.Join(" | ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & oRow(c).ToString)))
        Next
    End Sub

End Module
