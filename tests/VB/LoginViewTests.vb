Imports System.Drawing
Imports ZenroRel
Imports ZenroRel.basZenroRel

''' <summary>
''' The tray (C21), on SendRecvTests' data folder, database, service host and message-box answerer.
''' </summary>
Partial Public Class SendRecvTests
    <Fact>
    Public Sub TrayHidesTheMinimisedWindowAndRestoresIt()
        Using f As New frmMDIMain
            ' Xvfb has no window manager to minimise a shown window: it opens minimised.
            f.WindowState = FormWindowState.Minimized
            f.Show()
            Application.DoEvents()
            Assert.False(f.Visible)
            Gv.NewRecvFlag = True
            CType(Ctl(f, "MuntIconReturn"), ToolStripItem).PerformClick()
            Assert.True(f.Visible And Ctl(f, "MenuStrip").Visible And Ctl(f, "StatusStrip").Visible)
            Assert.False(Gv.NewRecvFlag)
            Gv.NewRecvFlag = True
            Dim tree As TreeView = Ctl(f, "tvwMain")
            tree.SelectedNode = tree.Nodes.Find("recvfax", True)(1)
            Assert.False(Gv.NewRecvFlag)
            f.Close()
        End Using
    End Sub
End Class
