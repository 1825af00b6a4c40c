' Stand-in for Microsoft Excel, which does not run here: the members of Excel's interop types that
' ARIANE calls, reading the workbook file itself through ClosedXML.

Public Class Application
    Public Property ScreenUpdating As Boolean
    Public Property DisplayAlerts As Boolean
    Public ReadOnly Property Workbooks As New Workbooks

    ' No Excel process runs here, so there is nothing left to end.
    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    ' Like Excel, an open workbook keeps its file from being written until it is closed.
    Public Function Open(Filename As String) As Workbook
        Return New Workbook(New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.Read))
    End Function
End Class

Public Class Workbook
    Private ReadOnly file As FileStream
    Private ReadOnly book As XLWorkbook

    Friend Sub New(file As FileStream)
        Me.file = file
        book = New XLWorkbook(file)
    End Sub

    ' Nothing is ever changed here, so there is nothing to save.
    Public Sub Close(SaveChanges As Object)
        book.Dispose()
        file.Dispose()
    End Sub

    Public ReadOnly Property Sheets(Name As String) As Worksheet
        Get
            Return New Worksheet(book.Worksheet(Name))
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly sheet As IXLWorksheet

    Friend Sub New(sheet As IXLWorksheet)
        Me.sheet = sheet
    End Sub

    ' Like Excel, an empty sheet's used range is its first cell.
    Public ReadOnly Property UsedRange As Range
        Get
            Return New Range(If(sheet.RangeUsed(), sheet.Range("A1")))
        End Get
    End Property

    Public ReadOnly Property Range(Cell As String) As Range
        Get
            Return New Range(sheet.Range(Cell))
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly cells As IXLRange

    Friend Sub New(cells As IXLRange)
        Me.cells = cells
    End Sub

    ' The text the first cell shows, formatted as Excel would show it.
    Public ReadOnly Property Text As String
        Get
            Return cells.FirstCell().GetFormattedString()
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return Me
        End Get
    End Property

    ' The number of rows: the one count that ARIANE reads, through Rows.
    Public ReadOnly Property Count As Integer
        Get
            Return cells.RowCount()
        End Get
    End Property
End Class
