Imports System.IO
''' <summary>
''' A ListView that lists the files of a folder: name, size and time of change.
''' </summary>
Public Class FileListView
    Inherits ListView

    Public Sub New()
        View = View.Details
        Columns.Add("名称", 160, HorizontalAlignment.Left)
        Columns.Add("大小", 80, HorizontalAlignment.Right)
        Columns.Add("修改时间", 140, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Shows the files of the folder and returns how many there are; 0 when it cannot be read.
    ''' </summary>
    Public Function ShowFiles(ByVal strDirectory As String) As Integer
        Items.Clear()
        Try
            For Each fi As FileInfo In New DirectoryInfo(strDirectory).GetFiles()
                Dim lvi As New ListViewItem(fi.Name)
                lvi.SubItems.Add(fi.Length.ToString)
                lvi.SubItems.Add(fi.LastWriteTime.ToString)
                lvi.Tag = fi.FullName
                Items.Add(lvi)
            Next
        Catch ex As Exception
        End Try
        Return Items.Count
    End Function
End Class
