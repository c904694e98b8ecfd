Namespace Base
    Public Class clsUtil

        ''' <summary>
        ''' Waits while the window keeps pumping its messages.
        ''' </summary>
        Public Shared Sub ResponsiveSleep(ByVal iMilliseconds As Integer)
            ' The end time is fixed once, so a zero or negative wait returns at once.
            Dim dtEnd As Date = Now.AddMilliseconds(iMilliseconds)
            Do While Now < dtEnd
                ' DoEvents processes pending window messages, and the 10 ms sleep keeps the loop
                ' from using a full CPU core.
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Sub

        Public Shared Function Date_yyyy_MM_dd_HH_m_ss(ByVal dt As Date) As String
            ' InvariantCulture gives the same digits and separators on every PC, with a 24-hour
            ' clock and two-digit minutes.
            Return dt.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Shared Function Date_yyyy_MM_dd(ByVal dt As Date) As String
            Return dt.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        End Function

        Public Shared Function GetMachineName() As String
            Return Environment.MachineName
        End Function

    End Class
End Namespace
