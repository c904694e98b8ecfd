Imports Express_Tools_For_Excel.Base

Public Class BaseTests

    <Fact>
    Public Sub FirstRunOnThisPC_Is_True_Only_On_The_First_Load()
        ' A fresh GUID in the form name gives a settings key never loaded before. The second load
        ' of the same name sees what the first one stored.
        Dim frm As New Form With {.Name = "frmFirstRun" & Guid.NewGuid.ToString("N")}
        Dim cFirst As New clsMainFormSettings
        cFirst.LoadFormSettings(frm)
        Dim cSecond As New clsMainFormSettings
        cSecond.LoadFormSettings(frm)
        Assert.True(cFirst.FirstRunOnThisPC)
        Assert.False(cSecond.FirstRunOnThisPC)
    End Sub

    <Theory>
    <InlineData(DialogResult.Yes, True)>
    <InlineData(DialogResult.No, False)>
    Public Sub FormatErrorText_Logs_The_Error_And_Returns_Whether_To_End(ByVal eAnswer As DialogResult, ByVal bEnd As Boolean)
        Dim sLog As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ExpressToolsForExcel log.txt")
        ' Records the log's length now, so only the entry written by this call is read back.
        Dim iLogLength As Long = If(IO.File.Exists(sLog), New IO.FileInfo(sLog).Length, 0)
        Dim bResult As Boolean
        ' The dialog's Yes or No answer becomes FormatErrorText's result. The box text starts with
        ' the exception message, a line break and the second argument.
        Dim sText As String = AnswerMessageBox(Sub() bResult = clsError.FormatErrorText(New InvalidOperationException("Broken"), "SELECT 1"), eAnswer)
        Assert.Equal(bEnd, bResult)
        Assert.StartsWith("Broken" & vbNewLine & "SELECT 1", sText)
        Dim sEntry As String = IO.File.ReadAllText(sLog).Substring(CInt(iLogLength))
        Assert.Contains("Log Type: sError", sEntry)
        Assert.Contains("Message: Broken" & vbNewLine & "SELECT 1", sEntry)
    End Sub

End Class
