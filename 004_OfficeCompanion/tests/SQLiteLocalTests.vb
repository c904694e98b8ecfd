Imports System.Data.SQLite
Imports Office_Companion

Public Class SQLiteLocalTests

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own empty temporary folder
    ''' and its own hours.db.
    ''' </summary>
    Private ReadOnly m_sFolder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName & IO.Path.DirectorySeparatorChar

    Private Function Open(ByVal sPassword As String) As clsSQLite_Local
        Return New clsSQLite_Local("Data Source=" & m_sFolder & "hours.db;Version=3;Password=" & sPassword & ";")
    End Function

    Private Function TodaysRows(ByVal cSQLite As clsSQLite_Local) As DataRow()
        ' Selects by Day_Of_Year only, so a row from the same day of last year comes back too.
        Return cSQLite.GetDataTable("SELECT * FROM Estimated_Hours WHERE Day_Of_Year = @Day_Of_Year", New KeyValuePair(Of String, Object)("Day_Of_Year", Today.DayOfYear)).Rows.Cast(Of DataRow).ToArray
    End Function

    <Fact>
    Public Sub A_Days_Start_Hours_And_End_Make_One_Row_And_Count_In_The_Week()
        Dim cSQLite As clsSQLite_Local = Open("secret")
        cSQLite.CreateNewDatabaseAndTable(m_sFolder, "hours.db", "secret")
        cSQLite.Insert_Start_Time()
        cSQLite.Updatedata(7.5)
        cSQLite.Insert_End_Time()

        Dim oRow As DataRow = Assert.Single(TodaysRows(cSQLite))
        Dim sStart As String = oRow("Start_Time").ToString
        Assert.Matches("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$", sStart)
        Assert.NotEqual("", oRow("End_Time").ToString)
        Assert.Equal(7.5, CDbl(oRow("Computer_Hrs")))
        ' 7.5 stored hours count as 7.0 in the week, a half hour less, while the 3.5 case below
        ' counts in full.
        Assert.Equal(7.0, cSQLite.Get_Total_Time_This_Week())

        ' Again the same day: the first start stays, the hours are the new ones, under 4 with no half hour off.
        cSQLite.Insert_Start_Time()
        cSQLite.Updatedata(3.5)
        cSQLite.Insert_End_Time()
        oRow = Assert.Single(TodaysRows(cSQLite))
        Assert.Equal(sStart, oRow("Start_Time").ToString)
        Assert.Equal(3.5, CDbl(oRow("Computer_Hrs")))
        Assert.Equal(3.5, cSQLite.Get_Total_Time_This_Week())
    End Sub

    ''' <summary>
    ''' Writes a row straight through SQL, starting at 08:00 with no End_Time, so that rows for days
    ''' other than today can be set up.
    ''' </summary>
    Private Sub AddRow(ByVal cSQLite As clsSQLite_Local, ByVal iDay_Of_Year As Integer, ByVal dtDate As Date, ByVal dHours As Double)
        cSQLite.ExecuteNonQuery("INSERT INTO Estimated_Hours (Day_Of_Year, Start_Time, Computer_Hrs, Short_Date) VALUES (@Day_Of_Year, @Start_Time, @Computer_Hrs, @Short_Date)",
            New KeyValuePair(Of String, Object)("Day_Of_Year", iDay_Of_Year), New KeyValuePair(Of String, Object)("Start_Time", dtDate.ToString("yyyy-MM-dd 08:00:00")),
            New KeyValuePair(Of String, Object)("Computer_Hrs", dHours), New KeyValuePair(Of String, Object)("Short_Date", dtDate.ToString("yyyy-MM-dd")))
    End Sub

    <Fact>
    Public Sub Last_Years_Row_Of_The_Same_Day_Stays_And_The_Week_Counts_Only_Its_Own_Days()
        Dim cSQLite As clsSQLite_Local = Open("secret")
        cSQLite.CreateNewDatabaseAndTable(m_sFolder, "hours.db", "secret")
        ' The first day of last year moved on by DayOfYear − 1 days gives a Short_Date a year
        ' back, while AddRow stores today's Day_Of_Year for it anyway.
        Dim dtLastYear As Date = New Date(Today.Year - 1, 1, 1).AddDays(Today.DayOfYear - 1)
        AddRow(cSQLite, Today.DayOfYear, dtLastYear, 9)
        ' The rows seven days back and seven days ahead fall outside this week, so neither of
        ' them, nor last year's 9 hours, may reach the weekly total.
        AddRow(cSQLite, Today.AddDays(-7).DayOfYear, Today.AddDays(-7), 5)
        AddRow(cSQLite, Today.AddDays(7).DayOfYear, Today.AddDays(7), 6)

        ' Today's start must make a new row beside last year's row with the same Day_Of_Year
        ' rather than take that row over, which the two asserted rows check.
        cSQLite.Insert_Start_Time()
        cSQLite.Updatedata(7.5)
        cSQLite.Insert_End_Time()

        ' yyyy-MM-dd text sorts in date order, so last year's row comes first.
        Dim oRows() As DataRow = TodaysRows(cSQLite).OrderBy(Function(r) r("Short_Date").ToString).ToArray
        Assert.Equal(2, oRows.Length)
        Assert.Equal(dtLastYear.ToString("yyyy-MM-dd 08:00:00"), oRows(0)("Start_Time").ToString)
        Assert.Equal(9.0, CDbl(oRows(0)("Computer_Hrs")))
        Assert.Equal(Today.ToString("yyyy-MM-dd"), oRows(1)("Short_Date").ToString)
        Assert.Equal(7.5, CDbl(oRows(1)("Computer_Hrs")))
        Assert.Equal(7.0, cSQLite.Get_Total_Time_This_Week())
    End Sub

    ''' <summary>
    ''' True only when the file opens and shows exactly the one table the tests create; the Try
    ''' spans both calls, so a SQLiteException from either counts as not opening.
    ''' </summary>
    Private Function Opens(ByVal sPassword As String) As Boolean
        Using oConnection As New SQLiteConnection("Data Source=" & m_sFolder & "hours.db;Version=3;Password=" & sPassword & ";")
            Try
                oConnection.Open()
                Return oConnection.GetSchema("Tables").Rows.Count = 1
            Catch ex As SQLiteException
                Return False
            End Try
        End Using
    End Function

    <Fact>
    Public Sub ChangePassword_Opens_With_The_New_Password_Only()
        Open("old").CreateNewDatabaseAndTable(m_sFolder, "hours.db", "old")

        Assert.True(clsSQLite.ChangePassword(m_sFolder, "hours.db", "old", "new"))

        Assert.True(Opens("new"))
        ' The old password must now fail, so the old key cannot still work alongside the new one.
        Assert.False(Opens("old"))
    End Sub

End Class
