' Part of the Excel stand-in (see Application.vb): the workbook, read from and written to its file.
Public Class Workbook

    Private ReadOnly m_sPath As String
    Public ReadOnly Property Sheets As New Sheets(Me)
    ''' <summary>
    ''' Friend, so late-bound code cannot read it, unlike Excel, whose Workbook.ActiveSheet is
    ''' public.
    ''' </summary>
    Friend Property ActiveSheet As Worksheet

    Private Sub New(ByVal sPath As String)
        m_sPath = sPath
    End Sub

    Friend Shared Function Load(ByVal sPath As String) As Workbook
        Dim oBook As New Workbook(sPath)
        Dim oSheet As Worksheet = Nothing
        For Each sLine As String In IO.File.ReadAllLines(sPath)
            Dim oCell As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(sLine, "^([A-Z]+[0-9]+)([=#])(.*)$")
            If oCell.Success Then
                Dim oRange As Range = oSheet.Range(oCell.Groups(1).Value)
                Dim dict = If(oCell.Groups(2).Value = "=", oSheet.m_dictValues, oSheet.m_dictFormats)
                dict(Tuple.Create(oRange.Row, oRange.Column)) = oCell.Groups(3).Value
            ElseIf sLine.StartsWith("sheet ") Then
                oSheet = New Worksheet(oBook, sLine.Substring(6))
                oBook.Sheets.m_lstSheets.Add(oSheet)
            ElseIf sLine.StartsWith("active") Then
                oBook.ActiveSheet = oSheet
                If sLine.Length > 7 Then oSheet.Selection = oSheet.Range(sLine.Substring(7).Trim)
            ElseIf sLine.Trim = "protected" Then
                oSheet.ProtectContents = True
            End If
        Next
        If oBook.ActiveSheet Is Nothing Then oBook.ActiveSheet = oBook.Sheets(1)
        Return oBook
    End Function

    ''' <summary>
    ''' Friend, so a late-bound Save call fails, unlike Excel's public Workbook.Save; changes in
    ''' this stub save themselves.
    ''' </summary>
    Friend Sub Save()
        Dim oText As New Text.StringBuilder
        For Each oSheet As Worksheet In Sheets.m_lstSheets
            oText.AppendLine("sheet " & oSheet.Name)
            If oSheet Is ActiveSheet Then oText.AppendLine("active " & oSheet.Selection.Address)
            If oSheet.ProtectContents Then oText.AppendLine("protected")
            For Each oPair In oSheet.m_dictValues.OrderBy(Function(p) p.Key)
                oText.AppendLine(Range.CellName(oPair.Key.Item1, oPair.Key.Item2) & "=" & oPair.Value)
            Next
            For Each oPair In oSheet.m_dictFormats.OrderBy(Function(p) p.Key)
                oText.AppendLine(Range.CellName(oPair.Key.Item1, oPair.Key.Item2) & "#" & oPair.Value)
            Next
        Next
        IO.File.WriteAllText(m_sPath, oText.ToString)
    End Sub

End Class
