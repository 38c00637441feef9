Imports ZenroRel
Imports ZenroRel.basZenroRel

<Collection("ZenroRel")>
Public Class ZenroRelTests
    <Fact>
    Public Sub ClsCommonChecksNumbersAndLengths()
        Assert.True(ClsCommon.IsFaxNum("010-55501234"))
        Assert.False(ClsCommon.IsFaxNum("5550abc"))
        Assert.Equal("55501234", ClsCommon.ToFaxNum(" 5550 1234 "))
        Assert.Equal("", ClsCommon.ToFaxNum("12"))
        Assert.True(ClsCommon.IsTooLong("abc", 3))
        Assert.False(ClsCommon.IsTooLong("abcd", 3))
    End Sub

    <Fact>
    Public Sub GetUserInfoLogsInAtTheService()
        Using host As New ServiceHost("zrdemo", "secret", "55501234")
            Assert.False(FaxXml.GetUserInfo("zrdemo", "wrong"))
            Assert.True(FaxXml.GetUserInfo("zrdemo", "secret"))
            Assert.Equal("55501234", UserInfo.FaxNum)
        End Using
    End Sub
End Class
