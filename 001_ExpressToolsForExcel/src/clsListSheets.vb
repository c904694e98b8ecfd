''' <summary>
''' Lists the names of the workbook's sheets on a new sheet in front of them.
''' </summary>
Public Class clsListSheets

    ''' <summary>
    ''' Adds a worksheet in front of the workbook's sheets and writes there, from A1 down, the names of
    ''' the sheets the workbook had, in their order. Returns how many it listed.
    ''' </summary>
    Public Function ListSheets(ByVal cExcel As Base.clsExcel, ByVal frm As frmExpress_Tools_For_Excel) As Integer
        Try
            Dim oSheets As Object = cExcel.oMyWorkBook.Sheets
            Dim iCount As Integer = CInt(oSheets.Count)
            Dim oListSheet As Object = oSheets.Add(Before:=oSheets(1))
            For iSheet As Integer = 1 To iCount
                oListSheet.Cells(iSheet, 1).Value = oSheets(iSheet + 1).Name
            Next
            Return iCount
        Catch ex As Exception
            clsError.FormatErrorText(ex)
            Return 0
        End Try
    End Function

End Class
