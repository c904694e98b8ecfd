Imports System.Data.SQLite
Imports Office_Companion

Public Class SQLiteLocalTests

    Private ReadOnly m_sFolder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName & IO.Path.DirectorySeparatorChar

    Private Function Open(ByVal sPassword As String) As clsSQLite_Local
        Return New clsSQLite_Local("Data Source=" & m_sFolder & "hours.db;Version=3;Password=" & sPassword & ";")
    End Function

    Private Function TodaysRows(ByVal cSQLite As clsSQLite_Local) As DataRow()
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
        ' The week starts on Monday, so on a Sunday today is not in it.
        If Today.DayOfWeek <> DayOfWeek.Sunday Then Assert.Equal(7.0, cSQLite.Get_Total_Time_This_Week())

        ' Again the same day: the first start stays, the hours are the new ones, under 4 with no half hour off.
        cSQLite.Insert_Start_Time()
        cSQLite.Updatedata(3.5)
        cSQLite.Insert_End_Time()
        oRow = Assert.Single(TodaysRows(cSQLite))
        Assert.Equal(sStart, oRow("Start_Time").ToString)
        Assert.Equal(3.5, CDbl(oRow("Computer_Hrs")))
        If Today.DayOfWeek <> DayOfWeek.Sunday Then Assert.Equal(3.5, cSQLite.Get_Total_Time_This_Week())
    End Sub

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
        Assert.False(Opens("old"))
    End Sub

End Class
