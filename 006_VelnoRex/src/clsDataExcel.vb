''' <summary>
''' Writes the rows of a DataTable into the first worksheet of an existing Excel workbook through
''' late-bound COM calls. GetExcel attaches to a running Excel if there is one, opens the workbook
''' and stores it in the workbook field. PrintDataFromGridToExcel relies on that field to write each
''' cell. ColumnLetters turns a 1-based column number into a column letter, one letter or two.
''' </summary>
Public Class clsDataExcel
    Private workbook As Object
    Private ExcelWasNotRunning As Boolean
    Dim xlApp As Object

    ''' <summary>
    ''' Example: 28 gives No=2, then (1\26)=0 gives "A" and 1 Mod 26=1 gives "B", so the result is
    ''' "AB". 26 gives "Z" and 52 gives "AZ".
    ''' </summary>
    Private Function ColumnLetters(ByVal No As Integer) As String
        Dim stmp As String
        If No <= 26 Then
            stmp = Chr(Asc("A"c) + No - 1)
        Else
            No = No - 26
            stmp = Chr(Asc("A"c) + ((No - 1) \ 26)) & Chr(Asc("A"c) + ((No - 1) Mod 26))
        End If
        ColumnLetters = stmp
    End Function

    Public Function GetExcel(ByVal XLSFileName As String) As Boolean
        Dim i As Integer
        'Locate the Excel Application, if necessary
        On Error Resume Next
        ' GetObject without a path attaches to a running Excel. An error here only means Excel was
        ' not running, which the flag records.
        workbook = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then ExcelWasNotRunning = True

        Err.Clear()
        DetectExcel()
        'Locate the file specified in the input argument.
        workbook = GetObject(XLSFileName)
        On Error GoTo E_ExcelError

        ' Hides the Excel application but makes each of its windows visible. The application
        ' itself is shown only after writing succeeds.
        workbook.Application.Visible = False
        For i = 1 To workbook.Parent.Windows.Count
            workbook.Parent.Windows(i).Visible = True
        Next i

        GetExcel = True
        Exit Function
E_ExcelError:
        GetExcel = False
    End Function

    Sub DetectExcel()

    End Sub

    ''' <summary>
    ''' Returns -1 when GetExcel fails or a cell cannot be written, and 0 when done. The workbook is
    ''' left open and unsaved.
    ''' </summary>
    Public Function PrintDataFromGridToExcel(ByVal ExcelFileName As String, ByVal thisTable As DataTable, _
        ByVal RowStart As Integer, ByVal ColStart As Integer) As Integer
        On Error GoTo E_ExcelError
        Dim Ir As Integer, Ic As Integer
        Dim ThisRow As DataRow
        Dim ThisColumn As DataColumn

        If (GetExcel(ExcelFileName)) = False Then
            MsgBox("无法打开指定的EXCEL文件。" & vbCrLf & "EXCEL文件不存在：" & ExcelFileName & vbCrLf & "或者没有安装EXCEL程序。")
            Return (-1)
        End If

        Dim thisSheet As Object
        thisSheet = workbook.Worksheets(1)

        Ir = RowStart
        For Each ThisRow In thisTable.Rows
            Ic = ColStart
            For Each ThisColumn In thisTable.Columns
                ' Ir and Ic are zero-based, so the +1 gives Excel's 1-based address. With
                ' RowStart=0 and ColStart=0, the first value lands in A1.
                thisSheet.Range(ColumnLetters(Ic + 1) & Format(Ir + 1)).value = ThisRow.Item(ThisColumn)
                Ic = Ic + 1
            Next
            Ir = Ir + 1
        Next
        thisSheet = Nothing

        PrintDataFromGridToExcel = 0
        workbook.Application.Visible = True
        Exit Function
E_ExcelError:
        PrintDataFromGridToExcel = -1
    End Function


End Class
