' Stand-in for the Excel interop library: reads workbooks through NPOI; the rest is Excel's own work and not here.

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Workbooks As New Workbooks
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            ' Add throws here, while Excel's Workbooks.Add creates a new blank workbook.
            Throw New NotSupportedException
        End Function
        Public Function Open(f As String) As Workbook
            Dim w As New Workbook
            Using s As New FileStream(f, FileMode.Open, FileAccess.Read)
                Dim b As IWorkbook = WorkbookFactory.Create(s)
                For i As Integer = 0 To b.NumberOfSheets - 1
                    w.Worksheets.l.Add(New Worksheet With {.s = b.GetSheetAt(i)})
                Next
            End Using
            Return w
        End Function
    End Class

    Public Class Workbook
        Public Worksheets As New Sheets
        Public Saved As Boolean
        Public Sub SaveCopyAs(f As String)
            ' This stub throws instead of saving a copy of the workbook as Excel does.
            Throw New NotSupportedException
        End Sub
        Public Sub Close()
        End Sub
    End Class

    Public Class Sheets
        Friend l As New List(Of Worksheet)
        Public ReadOnly Property Count As Integer
            Get
                Return l.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(i As Object) As Worksheet
            Get
                ' An unknown sheet name gives Nothing here, whereas Excel raises an error.
                If TypeOf i Is String Then Return l.Find(Function(w) w.Name = i)
                Return l(i - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend s As ISheet
        Public ReadOnly Property Name As String
            Get
                Return s.SheetName
            End Get
        End Property
        ' Value: the used cells' texts in a 1-based array, as Excel gives them.
        Public ReadOnly Property UsedRange As Range
            Get
                Dim c As Integer = 0
                For r As Integer = s.FirstRowNum To s.LastRowNum
                    If s.GetRow(r) IsNot Nothing Then c = Math.Max(c, s.GetRow(r).LastCellNum)
                Next
                Dim v As Array = Array.CreateInstance(GetType(Object), {s.LastRowNum - s.FirstRowNum + 1, c}, {1, 1})
                For r As Integer = s.FirstRowNum To s.LastRowNum
                    For j As Integer = 0 To c - 1
                        ' Cells hold ToString text here. Excel's Value keeps numbers as numeric
                        ' values.
                        If s.GetRow(r)?.GetCell(j) IsNot Nothing Then v.SetValue(s.GetRow(r).GetCell(j).ToString, r - s.FirstRowNum + 1, j + 1)
                    Next
                Next
                Return New Range With {.Value = v}
            End Get
        End Property
        Public ReadOnly Property Cells As Object
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public ReadOnly Property Rows As Object
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public ReadOnly Property Columns As Object
            Get
                Throw New NotSupportedException
            End Get
        End Property
        Public Function Range(a As Object) As Object
            Throw New NotSupportedException
        End Function
    End Class

    Public Class Range
        Public Value As Object
    End Class
End Namespace
