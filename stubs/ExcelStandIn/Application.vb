' A stand-in for Excel, which these machines lack: not Excel, only the workbook that Excel would
' have open, held in memory, with the members the project's code calls late-bound.
'
' Every instance in one process shares one workbook: the Excel that is running. It is read from the
' text file that the environment variable EXCEL_STANDIN_WORKBOOK names, and each change is written
' back to that file at once. Without the variable no Excel is running, and creating this fails.
'
' The file, a line each (blank lines are skipped):
'   sheet Sales      starts a sheet; the sheets stand in their order
'   active B2:C4     this is the active sheet, with this cell or range selected (A1 by default)
'   protected        this sheet's contents are protected
'   B2=some text     a cell's value
'   B2#0.00          a cell's number format (General where none is given)
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("Excel.Application")>
Public Class Application

    Private Shared s_oWorkbook As Workbook
    Private Shared s_sPath As String

    Public Property ScreenUpdating As Boolean = True
    Public Property Calculation As Integer = -4105

    Public Sub New()
        Dim sPath As String = Environment.GetEnvironmentVariable("EXCEL_STANDIN_WORKBOOK")
        If String.IsNullOrEmpty(sPath) Then Throw New COMException("Cannot create ActiveX component.")
        If sPath <> s_sPath Then
            s_oWorkbook = Workbook.Load(sPath)
            s_sPath = sPath
        End If
    End Sub

    Public ReadOnly Property ActiveWorkbook As Workbook
        Get
            Return s_oWorkbook
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Worksheet
        Get
            Return s_oWorkbook.ActiveSheet
        End Get
    End Property

    Public ReadOnly Property Selection As Range
        Get
            Return ActiveSheet.Selection
        End Get
    End Property

    Public ReadOnly Property ActiveCell As Range
        Get
            Return ActiveSheet.Cells(Selection.Row, Selection.Column)
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return ActiveSheet.Cells
        End Get
    End Property

End Class
