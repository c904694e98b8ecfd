Namespace Base
    Public Class clsError

        ''' <summary>
        ''' Logs the error, then shows it and asks whether to end the program. Returns True when the
        ''' user answers Yes; the callers then exit.
        ''' </summary>
        Public Shared Function FormatErrorText(ByVal ex As Exception, Optional ByVal sExtra As String = "") As Boolean
            Dim sText As String = ex.Message & IIf(sExtra = "", "", vbNewLine & sExtra).ToString
            clsLogToFile.WriteToErrorLog(clsLogToFile.Title.sError, sText, ex.StackTrace)
            Return MsgBox(sText & vbNewLine & vbNewLine & "End the program?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, ex.GetType.Name) = MsgBoxResult.Yes
        End Function

    End Class
End Namespace
