Imports System.Reflection
Imports ZenroRel

''' <summary>
''' 转到文件夹 (frmDestination) as the File menu opens it over the program's main window, on
''' ZenroRelTests' fresh database (this part of the class shares its fixture and collection).
''' </summary>
Partial Public Class ZenroRelTests
    <Fact>
    Public Sub DestinationFolderListsItsRows()
        Exec("insert into recvfax (fax_file, delete_mark) values (?, 0), (?, 1)", "r1", "r2")
        Exec("insert into sendfax (fax_file, send_status, delete_mark) values (?, 9, 0), (?, 11, 0), (?, 100, 0), (?, 200, 0), (?, 55, 0), (?, 11, 1)", "s9", "s11", "s12", "s13", "s55", "s44")
        ' The main window that Main runs and that frmDestination's OK fills (My.Forms.frmMDIMain), made
        ' afresh: one that an earlier test left (the send forms refresh it) throws in Mono's WebBrowser
        ' when ShowDialog disables it, once other main windows have been disposed.
        Dim forms As Object = Type.GetType("ZenroRel.My.MyProject, ZenroRel").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        forms.frmMDIMain = Nothing
        Dim main As frmMDIMain = forms.frmMDIMain
        main.Show()
        Dim goToFolder As ToolStripItem = CType(Ctl(main, "FileMainMenu"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "转到文件夹")
        Using boxes As New MessageBoxes
            For Each folder In {("recvdax", "r1;"), ("recvfax-1", "r1;"), ("recvfax-2", "r2;"), ("sendfax", "s11;s12;s13;s55;s9;"),
                                ("sendfax-09", "s9;"), ("sendfax-11", "s11;"), ("sendfax-12", "s12;"), ("sendfax-13", "s13;"), ("sendfax-55", "s55;"), ("sendfax-44", "s44;")}
                boxes.Answer(Of frmDestination)(Sub(d)
                                                    Dim tree As TreeView = Ctl(d, "tvwDestination")
                                                    tree.SelectedNode = tree.Nodes.Find(folder.Item1, True)(0)
                                                    Ctl(d, "cmdOK").PerformClick()
                                                End Sub)
                goToFolder.PerformClick()
                Assert.Equal(folder.Item2, ListTags(main))
            Next
            Assert.Empty(boxes.Texts)
        End Using
        main.Close()
    End Sub
End Class
