' Part of the Excel stand-in (see Application.vb): the workbook's sheets, in their order.
Public Class Sheets

    Private ReadOnly m_oBook As Workbook
    Friend ReadOnly m_lstSheets As New List(Of Worksheet)

    Friend Sub New(ByVal oBook As Workbook)
        m_oBook = oBook
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_lstSheets.Count
        End Get
    End Property

    ''' <summary>
    ''' A sheet by its position, from 1, or by its name.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            If TypeOf Index Is String Then Return m_lstSheets.First(Function(s) String.Equals(s.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            Return m_lstSheets(CInt(Index) - 1)
        End Get
    End Property

    ''' <summary>
    ''' Adds a new worksheet in front of Before, or of the active sheet, and makes it the active one.
    ''' </summary>
    Public Function Add(Optional ByVal Before As Object = Nothing) As Worksheet
        Dim iNumber As Integer = 1
        Do While m_lstSheets.Any(Function(s) String.Equals(s.Name, "Sheet" & iNumber, StringComparison.OrdinalIgnoreCase))
            iNumber += 1
        Loop
        Dim oSheet As New Worksheet(m_oBook, "Sheet" & iNumber)
        m_lstSheets.Insert(m_lstSheets.IndexOf(If(CType(Before, Worksheet), m_oBook.ActiveSheet)), oSheet)
        m_oBook.ActiveSheet = oSheet
        m_oBook.Save()
        Return oSheet
    End Function

End Class
