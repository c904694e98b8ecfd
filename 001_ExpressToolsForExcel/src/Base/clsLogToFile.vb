Namespace Base
    ''' <summary>
    ''' Appends entries to "[program] log.txt" in the user's application data folder.
    ''' </summary>
    Public Class clsLogToFile

        ''' <summary>
        ''' PROGRAM_STARTED writes a header block, and the other values are written by name after
        ''' "Log Type:".
        ''' </summary>
        Public Enum Title
            PROGRAM_STARTED
            sData
            sError
        End Enum

        ''' <summary>
        ''' Never throws; returns False when the log file cannot be written.
        ''' </summary>
        Public Shared Function WriteToErrorLog(ByVal eTitle As Title, ByVal sMsg As String, ByVal sStackTrace As String) As Boolean
            Try
                ' CreateDirectory returns the folder's DirectoryInfo even when the folder already
                ' exists, so this both makes sure it exists and gives its path.
                Dim sPathFile As String = IO.Path.Combine(IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)).FullName, My.Application.Info.AssemblyName & " log.txt")
                ' True opens the file for appending and creates it when it is missing.
                Using oWriter As New IO.StreamWriter(sPathFile, True)
                    If eTitle = Title.PROGRAM_STARTED Then
                        ' A line of 90 "=" characters marks the start of each program run in the
                        ' shared log.
                        oWriter.WriteLine(New String("="c, 90))
                        oWriter.WriteLine(My.Application.Info.AssemblyName & " ~ Ver." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor)
                        oWriter.WriteLine("Log Type: Start Program")
                        oWriter.WriteLine("User Name: " & Environment.UserName)
                        oWriter.WriteLine("Machine Name: " & Environment.MachineName)
                    Else
                        oWriter.WriteLine("Log Type: " & eTitle.ToString)
                    End If
                    ' An empty or Nothing message is skipped, because VB treats Nothing as equal
                    ' to "".
                    If sMsg <> "" Then oWriter.WriteLine("Message: " & sMsg)
                    If sStackTrace <> "" Then oWriter.WriteLine("StackTrace: " & sStackTrace)
                    ' The "u" format ends in Z, but Now is not converted, so the time shown is
                    ' local.
                    oWriter.WriteLine("Date/Time: " & Now.ToString("u"))
                    oWriter.WriteLine(New String("-"c, 90))
                End Using
                Return True
            Catch
                Return False
            End Try
        End Function

    End Class
End Namespace
