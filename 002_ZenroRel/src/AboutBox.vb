Public Class AboutBox
    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FaxCls.InitBackColor(Me)
        Me.Text = "关于 " & PRODUCT_NAME
        LabelProductName.Text = PRODUCT_NAME
        LabelVersion.Text = "版本 " & CLIENT_VERSION
        LabelCopyright.Text = My.Application.Info.Copyright
    End Sub
End Class
