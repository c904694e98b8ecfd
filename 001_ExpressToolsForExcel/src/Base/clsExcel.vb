Namespace Base
    ''' <summary>
    ''' Connects to the Excel the user has open and to its active workbook.
    ''' </summary>
    Public Class clsExcel

        Public Enum EXCEL_CONNECTED_ENUM
            EXCEL_IS_RUNNING
            EXCEL_IS_NOT_RUNNING
        End Enum

        Public ExcelApp As Object
        Public oMyWorkBook As Object

        ''' <summary>
        ''' bGetRunningExcel takes the Excel that is running, bStartExcel starts one where none is
        ''' found, bGetActiveWorkbook reads its active workbook, and bShowErrors shows an error that
        ''' the connection raises. Either way, without Excel ExcelApp and oMyWorkBook are Nothing.
        ''' </summary>
        Public Function ConnectToExcel(ByVal bGetRunningExcel As Boolean, ByVal bStartExcel As Boolean, ByVal bGetActiveWorkbook As Boolean, ByVal bShowErrors As Boolean) As EXCEL_CONNECTED_ENUM
            ExcelApp = Nothing
            oMyWorkBook = Nothing
            If bGetRunningExcel Then
                Try
                    ExcelApp = GetObject(, "Excel.Application")
                Catch
                End Try
            End If
            If ExcelApp Is Nothing AndAlso bStartExcel Then
                Try
                    ExcelApp = CreateObject("Excel.Application")
                Catch
                End Try
            End If
            If ExcelApp Is Nothing Then Return EXCEL_CONNECTED_ENUM.EXCEL_IS_NOT_RUNNING
            Try
                If bGetActiveWorkbook Then oMyWorkBook = ExcelApp.ActiveWorkbook
                Return EXCEL_CONNECTED_ENUM.EXCEL_IS_RUNNING
            Catch ex As Exception
                ExcelApp = Nothing
                oMyWorkBook = Nothing
                If bShowErrors Then clsError.FormatErrorText(ex)
                Return EXCEL_CONNECTED_ENUM.EXCEL_IS_NOT_RUNNING
            End Try
        End Function

    End Class
End Namespace
