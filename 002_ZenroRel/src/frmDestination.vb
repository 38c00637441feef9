''' <summary>
''' Shows a fully expanded tree for choosing a destination. OK makes the chosen node the selection
''' of the main window's tree, then has the main window refresh through RefNodeAndList with an empty
''' argument before closing. Cancel closes without changing anything.
''' </summary>
Public Class frmDestination

    Private Sub frmDestination_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        tvwDestination.ExpandAll()
    End Sub

    Private Sub tvwDestination_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwDestination.AfterSelect

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim myNode As TreeNode = tvwDestination.SelectedNode

        frmMDIMain.tvwMain.SelectedNode = myNode
        frmMDIMain.RefNodeAndList("")
        Me.Close()
    End Sub
End Class
