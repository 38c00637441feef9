Imports VelnoRex

Public Class VelnoRexTests
    <Fact>
    Public Sub ErrorMsgSetStoresCodeAndText()
        Dim e As New clsErrorCls
        e.ErrorMsgSet(12, "bad frame")
        Dim msg As String = ""
        Assert.Equal(12, e.ErrorMsgGet(msg))
        Assert.Equal("bad frame", msg)
    End Sub
End Class
