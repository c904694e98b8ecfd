Imports Express_Tools_For_Excel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: a workbook file for the Excel stand-in, the window as App creates it, and the
''' closing of a message box.
''' </summary>
Module Workbooks

    ''' <summary>
    ''' Writes the workbook to a new file and makes it the workbook of the running Excel.
    ''' </summary>
    Function OpenWorkbook(ByVal ParamArray sLines() As String) As String
        Dim sPath As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(sPath, sLines)
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_WORKBOOK", sPath)
        Return sPath
    End Function

    Sub CloseExcel()
        Environment.SetEnvironmentVariable("EXCEL_STANDIN_WORKBOOK", Nothing)
    End Sub

    Function ShowForm() As frmExpress_Tools_For_Excel
        Dim frm As New frmExpress_Tools_For_Excel
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Sub SelectTab(ByVal frm As frmExpress_Tools_For_Excel, ByVal oPage As TabPage)
        frm.tabAction.SelectedTab = oPage
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action and answers the message box it shows with eAnswer; returns the box's text,
    ''' or Nothing where no box was shown.
    ''' </summary>
    Function AnswerMessageBox(ByVal oAction As Action, Optional ByVal eAnswer As DialogResult = DialogResult.OK) As String
        Dim sText As String = Nothing
        Dim oTimer As New Timer With {.Interval = 100}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
                                        If oForm.GetType.Name = "MessageBoxForm" Then
                                            sText = CStr(oForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(oForm))
                                            oForm.DialogResult = eAnswer
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        Try
            oAction()
        Finally
            oTimer.Dispose()
        End Try
        Return sText
    End Function

End Module
