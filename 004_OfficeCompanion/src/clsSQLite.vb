' Wraps System.Data.SQLite access to one database file in two ways. Shared methods take a folder,
' a file name and a password and build their own connection string. They create the file, change
' its password, read its schema and add tables, and they show SQLite errors in a message box
' instead of throwing. Instance methods use the connection string given to the constructor and
' open a fresh connection on every call, so no connection stays open between calls. Their errors
' go to Base.clsError.FormatErrorText, and the process exits when that returns True. Otherwise
' they return -1 or Nothing, except ExecuteNonQueryLocking, which retries and then rethrows.
Imports System.Data.SQLite

Public Class clsSQLite
    ''' <summary>
    ''' Connection string that every instance method reads. The constructor sets it once, and any
    ''' code in the same assembly can reach it.
    ''' </summary>
    Friend m_sConnectionString As String

    Public Sub New(ByRef sConnectionString As String)
        m_sConnectionString = sConnectionString
    End Sub

    ''' <summary>
    ''' Creates the file and runs sCommand in it only when sDB_Path &amp; dbfile does not exist yet;
    ''' an existing file is left untouched and sCommand is not run. sDB_Path is joined to dbfile
    ''' with no separator, so sDB_Path must end with its own.
    ''' </summary>
    Public Shared Sub CreateNewDatabaseAndTable(ByVal sDB_Path As String, ByVal dbfile As String, ByVal sPassword As String, ByVal sCommand As String)

        Dim connection As New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;Password=" & sPassword & ";")
        Try

            If Not System.IO.File.Exists(sDB_Path + dbfile) Then
                Dim createCmd As SQLiteCommand
                createCmd = New SQLiteCommand()
                createCmd.Connection = connection
                createCmd.CommandText = sCommand
                ' Opening the connection is what creates the empty file; the command then adds the
                ' schema to it.
                connection.Open()
                createCmd.ExecuteNonQuery()
                connection.Close()
            End If
        Catch ex As SQLiteException
            connection.Close()
            ' Removes the file made by Open, so a failed schema leaves no half-built database and
            ' the next call starts again from scratch.
            System.IO.File.Delete(sDB_Path & dbfile)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SQLiteException")
        End Try


    End Sub 'CreateNewDatabaseAndTable

    ''' <summary>
    ''' Opens the file with its current password and sets sNewPassword through the provider. Returns
    ''' True on success, or False after showing the SQLite error.
    ''' </summary>
    Public Shared Function ChangePassword(ByVal sDB_Path As String, ByVal dbfile As String, ByVal sOldPassword As String, ByVal sNewPassword As String) As Boolean
        Dim connection As SQLite.SQLiteConnection
        ' An empty old password leaves the Password key out entirely, which is how a file without
        ' a password is opened.
        If sOldPassword = "" Then
            connection = New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;")
        Else
            connection = New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;Password=" & sOldPassword & ";")
        End If
        Try
            connection.Open()
            connection.ChangePassword(sNewPassword)
            connection.Close()
            ChangePassword = True
        Catch ex As SQLiteException
            connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SQLiteException")
            ChangePassword = False
        End Try


    End Function 'ChangePassword

    ''' <summary>
    ''' Returns the provider's "Tables" schema collection, one row per table. Returns Nothing, after
    ''' a message box, when the file cannot be read.
    ''' </summary>
    Public Shared Function GetSchemaTables(ByVal sDB_Path As String, ByVal dbfile As String, ByVal sPassword As String) As DataTable
        Dim connection As SQLite.SQLiteConnection
        If sPassword = "" Then
            connection = New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;")
        Else
            connection = New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;Password=" + sPassword + ";")
        End If
        Try
            connection.Open()
            GetSchemaTables = connection.GetSchema("Tables")
            connection.Close()
        Catch ex As SQLiteException
            connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SQLiteException")
            GetSchemaTables = Nothing
        End Try


    End Function 'GetSchemaTables

    ''' <summary>
    ''' Returns one row per column of sTableName from the "Columns" schema. Only the third
    ''' restriction, the table name, narrows the result; the others stay Nothing and match anything.
    ''' </summary>
    Public Shared Function GetSchemaColumns(ByVal sDB_Path As String, ByVal dbfile As String, ByVal sPassword As String, ByVal sTableName As String) As DataTable
        Dim connection As SQLite.SQLiteConnection
        If sPassword = "" Then
            connection = New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;")
        Else
            connection = New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;Password=" + sPassword + ";")
        End If
        Try
            connection.Open()

            'TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME
            GetSchemaColumns = connection.GetSchema("Columns", {Nothing, Nothing, sTableName, Nothing})
            connection.Close()
        Catch ex As SQLiteException
            connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SQLiteException")
            GetSchemaColumns = Nothing
        End Try


    End Function 'GetSchemaColumns

    ''' <summary>
    ''' Runs CREATE TABLE IF NOT EXISTS followed by sCommand, so sCommand holds the table name and
    ''' column list, e.g. "Notes ([Id] INTEGER)". A table of that name that already exists is kept
    ''' as it is.
    ''' </summary>
    Public Shared Sub AddTable(ByVal sDB_Path As String, ByVal dbfile As String, ByVal sPassword As String, ByVal sCommand As String)

        Dim connection As New SQLiteConnection("Data Source=" & sDB_Path & dbfile & ";Version=3;Password=" & sPassword & ";")
        Try

            Dim createCmd As SQLiteCommand
            createCmd = New SQLiteCommand()
            createCmd.Connection = connection
            createCmd.CommandText = "CREATE TABLE IF NOT EXISTS " & sCommand
            connection.Open()
            createCmd.ExecuteNonQuery()
            connection.Close()
        Catch ex As SQLiteException
            connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SQLiteException")
        End Try

    End Sub 'AddTable

    ''' <summary>
    ''' Runs one statement and returns the number of rows changed. On error it returns -1, unless
    ''' the error handler returns True, in which case the process exits.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal sSQL As String) As Int32
        Dim conn As SQLiteConnection = New SQLiteConnection(m_sConnectionString)
        Try
            conn.Open()
            Dim cmd As SQLiteCommand = conn.CreateCommand()
            cmd.CommandText = sSQL
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
            Return -1
        Finally
            ' Closes the connection on both the success path and the error path, including after
            ' the Return inside Try.
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row converted to Long. A value that cannot be
    ''' converted takes the same error path and gives -1.
    ''' </summary>
    Public Function ExecuteScalar(ByVal sSQL As String) As Long
        Dim conn As SQLiteConnection = New SQLiteConnection(m_sConnectionString)
        Try
            conn.Open()
            Dim cmd As SQLiteCommand = conn.CreateCommand()
            cmd.CommandText = sSQL
            Return CType(cmd.ExecuteScalar(), Long)
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
            Return -1
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the database file. A failure returns -1 with no report, unlike the other instance
    ''' methods.
    ''' </summary>
    Public Function Vacuum() As Int32
        Dim cmdVacuum As String = "Vacuum;"
        Dim conn As SQLiteConnection = New SQLiteConnection(m_sConnectionString)
        Try
            conn.Open()
            Dim cmd As SQLiteCommand = conn.CreateCommand()
            cmd.CommandText = cmdVacuum
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            Return -1
        Finally
            conn.Close()
        End Try
    End Function


    ''' <summary>
    ''' Fills a DataSet with sSQL and returns its first table; the adapter opens and closes the
    ''' connection itself. On error it passes the process command line to the handler as context and
    ''' returns Nothing.
    ''' </summary>
    Public Function GetDataTableOLD(ByVal sSQL As String) As DataTable
        Try
            Dim conn As SQLiteConnection = New SQLiteConnection(m_sConnectionString)
            Dim ds As New DataSet
            Dim da As New SQLiteDataAdapter(sSQL, conn)
            da.Fill(ds)
            da.AcceptChangesDuringFill = False
            Return ds.Tables(0)
        Catch ex As Exception
            Base.clsError.FormatErrorText(ex, Command())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads sSQL into a table, trying up to five times. Fill opens and closes the connection
    ''' itself, so no explicit Open is needed.
    ''' </summary>
    Public Function GetDataTable(ByVal sSQL As String) As DataTable
        Dim conn As SQLiteConnection = New SQLiteConnection(m_sConnectionString)
        Dim ds As New DataSet
        Dim nTries As Int32
        nTries = 5
        Try
            For i As Int32 = 1 To nTries
                Try
                    Dim da As New SQLiteDataAdapter(sSQL, conn)
                    da.Fill(ds)
                    Return ds.Tables(0)
                Catch ex As Exception
                    ' Failures before the last try are only logged, then the method waits 1000 * i
                    ' ms: 1, 2, 3 and 4 seconds between the five tries, about 10 seconds in all.
                    ' The fifth failure goes to the handler and returns Nothing.
                    If i < nTries Then
                        Base.clsLogToFile.WriteToErrorLog(Base.clsLogToFile.Title.sData, ex.Message & vbNewLine & sSQL, "")
                        Base.clsUtil.ResponsiveSleep(1000 * i)
                    Else
                        If Base.clsError.FormatErrorText(ex, sSQL) Then
                            Environment.Exit(0)
                        End If
                        Return Nothing
                    End If
                End Try
            Next i

            Return ds.Tables(0)
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, sSQL) Then
                Environment.Exit(0)
            End If
            Return Nothing
        Finally
            conn.Close()
        End Try
    End Function

    Public Function GetDataTable(sSQL As String, ParamArray parameters As KeyValuePair(Of String, Object)()) As DataTable
        Dim ds As New DataSet
        Try
            ' Using disposes the command and the connection both when the table is returned and
            ' when an error leaves the block.
            Using conn As New SQLiteConnection(m_sConnectionString)
                Using cmd As New SQLiteCommand(sSQL, conn)
                    cmd.CommandType = CommandType.Text
                    Dim da As New SQLiteDataAdapter(cmd)
                    For Each kvp As KeyValuePair(Of String, Object) In parameters
                        ' Any value whose text is empty, such as "", is bound as SQL NULL rather
                        ' than as an empty string.
                        If kvp.Value.ToString.Length = 0 Then
                            da.SelectCommand.Parameters.AddWithValue("@" & kvp.Key, DBNull.Value)
                        Else
                            da.SelectCommand.Parameters.AddWithValue("@" & kvp.Key, kvp.Value)
                        End If
                    Next
                    conn.Open()
                    cmd.CommandText = sSQL
                    da.Fill(ds)
                    Return ds.Tables(0)
                End Using
            End Using
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same binding rules as the parameterised GetDataTable: "@" is added to each key, and
    ''' values with empty text become NULL. Returns the number of rows changed, or -1 on error.
    ''' </summary>
    Public Function ExecuteNonQuery(sSQL As String, ByVal ParamArray parameters As KeyValuePair(Of String, Object)()) As Int32
        Dim RowsAffected As Int32
        Try

            Using conn As New SQLiteConnection(m_sConnectionString)
                Using cmd As New SQLiteCommand(sSQL, conn)
                    cmd.CommandType = CommandType.Text
                    For Each kvp As KeyValuePair(Of String, Object) In parameters
                        If kvp.Value.ToString.Length = 0 Then
                            cmd.Parameters.AddWithValue("@" & kvp.Key, DBNull.Value)
                        Else
                            cmd.Parameters.AddWithValue("@" & kvp.Key, kvp.Value)
                        End If
                    Next
                    conn.Open()
                    RowsAffected = cmd.ExecuteNonQuery()
                End Using
            End Using
            Return RowsAffected
        Catch ex As Exception
            If Base.clsError.FormatErrorText(ex, "") Then
                Environment.Exit(0)
            End If
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Runs sql inside an exclusive transaction and, unlike the other instance methods, lets errors
    ''' reach the caller. The i argument counts retries and is set only by the recursive call.
    ''' </summary>
    Public Function ExecuteNonQueryLocking(sql As String, Optional i As Integer = 0) As Integer
        Dim result As Integer
        Try
            Using connection = New System.Data.SQLite.SQLiteConnection(m_sConnectionString)
                connection.Open()
                Using command = connection.CreateCommand()
                    ' Switches the connection to exclusive locking and wraps the statement in
                    ' BEGIN EXCLUSIVE ... COMMIT, so the write runs with the database locked
                    ' against other connections.
                    command.CommandText = "PRAGMA locking_mode = EXCLUSIVE; BEGIN EXCLUSIVE;" _
                + sql _
                + "; COMMIT;"
                    result = command.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As System.Data.SQLite.SQLiteException
            ' Only a "readonly database" error is retried, every 100 ms while i stays below 50, so
            ' there are at most 50 attempts over about 5 seconds. The last failure and every other
            ' error are rethrown unchanged.
            If ex.Message.Contains("readonly database") Then
                i = i + 1
                If i < 50 Then
                    System.Threading.Thread.Sleep(100)
                    Return ExecuteNonQueryLocking(sql, i)
                End If
            End If
            Throw
        Catch ex As Exception
            Throw
        End Try
        Return result
    End Function
End Class
