' Stand-in for Microsoft Excel's COM objects (Windows only), with only what VelnoRex.clsDataExcel
' calls: the application (Excel.Application: Visible, Windows), a workbook file opened with
' GetObject(file) (Application, Parent, Worksheets) and a sheet's Range(...).Value. It has no
' window, so every value set is written into the workbook file at once, through the NuGet package
' NPOI (.xls and .xlsx). ComObjects.GetObject finds these classes by their ProgId.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.SS.UserModel

Namespace Excel
    <ProgId("Excel.Application")>
    Public Class Application
        Public Visible As Boolean
        Public Windows As New Windows

        ''' <summary>
        ''' The application runs once: it puts itself in the running object table.
        ''' </summary>
        Public Sub New()
            RunningObjects("Excel.Application") = Me
        End Sub
    End Class

    ''' <summary>
    ''' The open workbooks' windows, numbered from 1.
    ''' </summary>
    Public Class Windows
        Private Items As New List(Of Window)

        Public ReadOnly Property Count() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Window
            Get
                Return Items(Index - 1)
            End Get
        End Property

        Friend Sub Add(ByVal w As Window)
            Items.Add(w)
        End Sub
    End Class

    Public Class Window
        Public Visible As Boolean
    End Class

    ''' <summary>
    ''' A workbook file, opened in the running application (started if none runs).
    ''' </summary>
    <ProgId("Excel.Sheet")>
    Public Class Workbook
        Public Application As Application
        Private FileName As String
        Private Book As IWorkbook
        Private DateCellStyle As ICellStyle

        Public Sub New(ByVal FileName As String)
            Using s As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                Book = WorkbookFactory.Create(s)
            End Using
            Me.FileName = FileName
            If RunningObjects.ContainsKey("Excel.Application") Then
                Application = RunningObjects("Excel.Application")
            Else
                Application = New Application
            End If
            Application.Windows.Add(New Window)
        End Sub

        Public ReadOnly Property Parent() As Application
            Get
                Return Application
            End Get
        End Property

        ''' <summary>
        ''' The sheet at Index, counted from 1.
        ''' </summary>
        Public Function Worksheets(ByVal Index As Integer) As Worksheet
            Return New Worksheet(Me, Book.GetSheetAt(Index - 1))
        End Function

        ''' <summary>
        ''' The one style of the date cells, made at first use: a date set through Value shows as a date.
        ''' </summary>
        Friend Function DateStyle() As ICellStyle
            If DateCellStyle Is Nothing Then
                DateCellStyle = Book.CreateCellStyle()
                DateCellStyle.DataFormat = Book.CreateDataFormat().GetFormat("m/d/yy h:mm")
            End If
            Return DateCellStyle
        End Function

        Friend Sub Save()
            Using s As New FileStream(FileName, FileMode.Create, FileAccess.Write)
                Book.Write(s)
            End Using
        End Sub
    End Class

    Public Class Worksheet
        Private Book As Workbook
        Private Sheet As ISheet

        Friend Sub New(ByVal Book As Workbook, ByVal Sheet As ISheet)
            Me.Book = Book
            Me.Sheet = Sheet
        End Sub

        ''' <summary>
        ''' One cell, by its address such as "B3".
        ''' </summary>
        Public Function Range(ByVal Cell As String) As Range
            Return New Range(Book, Sheet, New NPOI.SS.Util.CellReference(Cell))
        End Function
    End Class

    Public Class Range
        Private Book As Workbook
        Private Sheet As ISheet
        Private Ref As NPOI.SS.Util.CellReference

        Friend Sub New(ByVal Book As Workbook, ByVal Sheet As ISheet, ByVal Ref As NPOI.SS.Util.CellReference)
            Me.Book = Book
            Me.Sheet = Sheet
            Me.Ref = Ref
        End Sub

        ''' <summary>
        ''' Numbers, dates (in a date format) and booleans keep their type, other values go in as text; Nothing, DBNull
        ''' and "" empty the cell. The workbook file is saved.
        ''' </summary>
        Public WriteOnly Property Value() As Object
            Set(ByVal v As Object)
                Dim row As IRow = If(Sheet.GetRow(Ref.Row), Sheet.CreateRow(Ref.Row))
                Dim c As ICell = If(row.GetCell(Ref.Col), row.CreateCell(Ref.Col))
                If v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso v = "") Then
                    c.SetBlank()
                ElseIf TypeOf v Is Boolean Then
                    c.SetCellValue(CBool(v))
                ElseIf TypeOf v Is Date Then
                    c.SetCellValue(CDate(v))
                    c.CellStyle = Book.DateStyle()
                ElseIf TypeOf v IsNot String AndAlso IsNumeric(v) Then
                    c.SetCellValue(CDbl(v))
                Else
                    c.SetCellValue(CStr(v))
                End If
                Book.Save()
            End Set
        End Property
    End Class
End Namespace
