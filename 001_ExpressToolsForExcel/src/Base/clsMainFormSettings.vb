Namespace Base
    ''' <summary>
    ''' Notes the first load of a form on this PC in a settings file in the application data folder.
    ''' </summary>
    Public Class clsMainFormSettings

        Private m_bFirstRunOnThisPC As Boolean

        Public ReadOnly Property FirstRunOnThisPC As Boolean
            Get
                Return m_bFirstRunOnThisPC
            End Get
        End Property

        Public Sub LoadFormSettings(ByVal frm As Form)
            Dim sPathFile As String = IO.Path.Combine(IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)).FullName, frm.Name & " settings.txt")
            m_bFirstRunOnThisPC = Not IO.File.Exists(sPathFile)
            If m_bFirstRunOnThisPC Then
                IO.File.WriteAllText(sPathFile, "FirstRun=" & clsUtil.Date_yyyy_MM_dd_HH_m_ss(Now) & vbNewLine)
            End If
        End Sub

    End Class
End Namespace
