''' <summary>
''' Keeps one row per calendar day in the Estimated_Hours table and sums those rows by week.
''' Insert_Start_Time and Insert_End_Time read today's rows with GetDataTable, then insert or update
''' through ExecuteNonQueryLocking, and Updatedata writes the hours figure into the same row. A day
''' is matched by both its day of year and date('now', 'localtime'). When more than one row matches,
''' all of that day's rows are deleted. Each method sends its errors to
''' Base.clsError.FormatErrorText and exits the process when that returns True;
''' Get_Total_Time_This_Week returns 0 instead.
''' </summary>
Public Class clsSQLite_Local
    Inherits clsSQLite
    Public Sub New(ByRef sConnectionString As String)
        MyBase.New(sConnectionString)
    End Sub
    Public Sub Insert_Start_Time()
        ' Today's row has today's day of year and today's date, so a row left from the same day of
        ' an earlier year is not taken for it.
        Dim sSQL As String = " SELECT  *  FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')"
        Try
            Dim ds As DataTable = GetDataTable(sSQL)
            If Not ds Is Nothing Then
                If ds.Rows.Count = 0 Then
                    ' No row yet: insert one with the start time, leaving End_Time and
                    ' Computer_Hrs NULL for later calls to fill. Single quotes in the Windows
                    ' account name are doubled so the text literal stays intact.
                    sSQL = " INSERT INTO  Estimated_Hours  (  Day_Of_Year,  Start_Time,  User_Name,  Machine_Name,  Short_Date,  Updt_Time,  Updt_Pers  ) VALUES (  " & Today.DayOfYear.ToString & ",  '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  '" & System.Security.Principal.WindowsIdentity.GetCurrent().Name.Replace("'", "''") & "',  '" & Base.clsUtil.GetMachineName() & "',  '" & Base.clsUtil.Date_yyyy_MM_dd(Now) & "',  '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  ''  ) "
                    Dim nRows As Integer = ExecuteNonQueryLocking(sSQL)
                    ' Any result other than one inserted row is raised as an error and ends in the
                    ' handler below.
                    If nRows <> 1 Then
                        Throw New System.SystemException("ExecuteNonQueryLocking(sSQL) <> 1: " + sSQL)
                    End If
                ElseIf ds.Rows.Count <> 1 Then
                    sSQL = " SELECT  *  FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')"
                    GetDataTable(sSQL)
                    ' More than one row for today: every one of them is deleted, not just the
                    ' extras, so the next call starts the day with a fresh insert.
                    sSQL = " DELETE FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')  "
                    Dim nRows As Integer = ExecuteNonQueryLocking(sSQL)
                    If nRows < 1 Then
                        Throw New System.SystemException("ExecuteNonQueryLocking(sSQL) = 0: " + sSQL)
                    End If
                    ' Raised even after a successful delete, so the duplicate is always reported
                    ' through the handler.
                    Throw New System.SystemException("ds.Tables(0).Rows.Count > 1: " + sSQL)

                End If
            End If
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Creates the database with the fixed Estimated_Hours schema by calling the shared base
    ''' method, which does so only when the file does not exist yet.
    ''' </summary>
    Public Sub CreateNewDatabaseAndTable(sSQLite_DefaultPath As String, sSQLite_DB_Name As String, sPassword As String)
        clsSQLite.CreateNewDatabaseAndTable(sSQLite_DefaultPath, sSQLite_DB_Name, sPassword, ("CREATE TABLE Estimated_Hours ([Day_Of_Year] INTEGER, [Start_Time] TEXT, [End_Time] TEXT, [Computer_Hrs] DECIMAL(10,2), [User_Name] VARCHAR(60), [Machine_Name] VARCHAR(60), [Short_Date] TEXT, [Updt_Time] TEXT, [Updt_Pers] VARCHAR(255))"))
    End Sub

    Public Sub Updatedata(ByRef dComputer_Hrs As Double)

        Try
            ' Computer_Hrs is written with the invariant culture, so 7.25 becomes "7.25" and never
            ' "7,25", which SQL would not read as one number.
            Dim sSQL As String = " UPDATE  Estimated_Hours  SET  Day_Of_Year = " & Today.DayOfYear.ToString & ",  End_Time = '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  Computer_Hrs = " & dComputer_Hrs.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",  Updt_Time = '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  Updt_Pers =  ''  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')"
            Dim nRows As Integer = ExecuteNonQueryLocking(sSQL)
            ' Zero rows means today has no row yet, and nothing more is done; one row is the
            ' normal case. More than one means duplicates, and all of today's rows are deleted.
            If nRows <> 0 AndAlso nRows <> 1 Then
                If nRows > 1 Then
                    sSQL = " SELECT  *  FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')"
                    GetDataTable(sSQL)
                    sSQL = " DELETE FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')  "
                    Dim n As Integer = ExecuteNonQueryLocking(sSQL)
                    If n < 1 Then
                        Throw New System.SystemException("ExecuteNonQueryLocking(sSQL) = 0: " + sSQL)
                    End If
                End If
            End If
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
        End Try
    End Sub

    Public Sub Insert_End_Time()
        Dim sSQL As String = " SELECT  *  FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')"
        Try
            Dim ds As DataTable = GetDataTable(sSQL)
            If Not ds Is Nothing Then
                If ds.Rows.Count = 0 Then
                    ' No row yet: insert one that carries only the end time, leaving Start_Time
                    ' NULL.
                    sSQL = " INSERT INTO  Estimated_Hours  (  Day_Of_Year,  End_Time,  User_Name,  Machine_Name,  Short_Date,  Updt_Time,  Updt_Pers  ) VALUES (  " & Today.DayOfYear.ToString & ",  '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  '" & System.Security.Principal.WindowsIdentity.GetCurrent().Name.Replace("'", "''") & "',  '" & Base.clsUtil.GetMachineName() & "',  '" & Base.clsUtil.Date_yyyy_MM_dd(Now) & "',  '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  ''  ) "
                ElseIf ds.Rows.Count = 1 Then
                    ' One row: update it only while Updt_Pers is empty. A row whose Updt_Pers
                    ' holds text matches nothing, so the write below changes 0 rows and raises an
                    ' error.
                    sSQL = " UPDATE  Estimated_Hours  SET  Day_Of_Year = " & Today.DayOfYear.ToString & ",  End_Time = '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  Updt_Time = '" & Base.clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & "',  Updt_Pers =  ''  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime') AND Updt_Pers =  '' "
                Else
                    ' Several rows: the write below deletes all of today's rows.
                    sSQL = " SELECT  *  FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')"
                    GetDataTable(sSQL)
                    sSQL = " DELETE FROM  Estimated_Hours  WHERE  Day_Of_Year = " & Today.DayOfYear.ToString & " AND Short_Date = date('now', 'localtime')  "
                End If
            End If
            ' A single write runs whichever statement the branches chose; fewer than one changed
            ' row is raised as an error.
            Dim n As Integer = ExecuteNonQueryLocking(sSQL)
            If n < 1 Then
                Throw New System.SystemException("ExecuteNonQueryLocking(sSQL) > 1: " + sSQL)
            End If
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
        End Try
    End Sub

    Public Function Get_Total_Time_This_Week() As Double
        Dim sSQL As String
        'Get the time from the start of the week for the first day of the week, Monday, to its last, Sunday
        Dim dtStart_Of_Week As Date = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7)) 'DayOfWeek Sunday is 0 Monday is 1 ... Saturday is 6
        ' A day under 4 hours counts in full and a day of 4 or more has 0.5 taken off, so days of
        ' 3 and 6 hours sum to 3 + 5.5 = 8.5. NULL hours count as 0, and IFNULL turns a week with
        ' no rows into 0.
        sSQL = " SELECT  IFNULL( SUM(CASE WHEN Computer_Hrs IS NULL THEN 0 WHEN Computer_Hrs < 4 THEN Computer_Hrs ELSE Computer_Hrs - 0.5 END), 0) AS Computer_Hrs " & " FROM  Estimated_Hours " & " WHERE  Short_Date BETWEEN @Start_Date AND @End_Date"
        Try

            ' The range runs from Monday to Monday plus 6 days, the Sunday, with both ends
            ' included. The bounds are made by Base.clsUtil.Date_yyyy_MM_dd, the same function
            ' that writes Short_Date.
            Dim ds As DataTable = GetDataTable(sSQL, New KeyValuePair(Of String, Object)("Start_Date", Base.clsUtil.Date_yyyy_MM_dd(dtStart_Of_Week)), New KeyValuePair(Of String, Object)("End_Date", Base.clsUtil.Date_yyyy_MM_dd(dtStart_Of_Week.AddDays(6))))
            ' An aggregate without GROUP BY yields exactly one row, so the one-row branch is the
            ' one taken on success.
            If ds.Rows.Count = 0 Then
                Get_Total_Time_This_Week = 0
            ElseIf ds.Rows.Count = 1 Then
                Get_Total_Time_This_Week = CDbl(ds.Rows(0).Item("Computer_Hrs"))
            Else
                Throw New System.SystemException("ds.Tables(0).Rows.Count > 1: " + sSQL)
            End If
        Catch ex As Exception
            ' Any failure gives a total of 0, including GetDataTable returning Nothing, which
            ' makes ds.Rows throw.
            Return 0
        End Try
    End Function
End Class
