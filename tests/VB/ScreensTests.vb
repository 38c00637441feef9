Imports ZenroRel
Imports ZenroRel.basZenroRel

' The client's state (Gv, UserInfo, the service URL in My.Settings, the open database) is shared by the
' whole program, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The account and settings screens' jobs through FaxXml against the service host.
''' </summary>
Public Class ScreensServiceTests
    <Fact>
    Public Sub PersonalInfoAndPasswordAreSavedOnTheService()
        Using host As New ServiceHost("zrinfo", "old1", "55502222")
            Gv.UserId = "zrinfo"
            Gv.Passwd = "old1"
            UserInfo.Sender = "张三"
            UserInfo.City = "北京"
            Assert.True(FaxXml.SavePersonInfo())
            UserInfo.Sender = ""
            UserInfo.City = ""
            Assert.True(FaxXml.GetPersonInfo())
            Assert.Equal("张三", UserInfo.Sender)
            Assert.Equal("北京", UserInfo.City)

            Assert.False(FaxXml.SavePassWord("wrong", "new2"))
            Assert.True(FaxXml.SavePassWord("old1", "new2"))
            Assert.False(FaxXml.GetPersonInfo())
            Gv.Passwd = "new2"
            Assert.True(FaxXml.GetPersonInfo())
        End Using
    End Sub

    <Fact>
    Public Sub SmsAndMailSettingsRoundTrip()
        Using host As New ServiceHost("zrset", "secret", "55503333")
            Gv.UserId = "zrset"
            Gv.Passwd = "secret"
            UserInfo.MobileNum = "13800000001"
            UserInfo.Flag1 = 1
            UserInfo.Flag3 = 1
            Assert.True(FaxXml.SaveUserSms())
            UserInfo.Email = "fax@example.com"
            UserInfo.Email_Need = 3
            Assert.True(FaxXml.SaveUserEmail())

            UserInfo.MobileNum = ""
            UserInfo.Flag1 = 0
            UserInfo.Flag3 = 0
            UserInfo.Email = ""
            UserInfo.Email_Need = 0
            Assert.True(FaxXml.GetUserSms())
            Assert.Equal("13800000001", UserInfo.MobileNum)
            Assert.Equal(1, UserInfo.Flag1)
            Assert.Equal(0, UserInfo.Flag2)
            Assert.Equal(1, UserInfo.Flag3)
            Assert.True(FaxXml.GetUserEmail())
            Assert.Equal("fax@example.com", UserInfo.Email)
            Assert.Equal(3, UserInfo.Email_Need)
        End Using
    End Sub
End Class

