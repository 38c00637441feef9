using System.IO;
using System.Xml;
using com.welronia.fax;
using com.welronia.file;
using com.welronia.XML;
using Xunit;

public class XmlTests
{
    [Fact]
    public void SingleSendCarriesFileAsBase64AndUserInfoHeader()
    {
        string src = Path.GetTempFileName();
        File.WriteAllBytes(src, new byte[] { 1, 2, 3, 250 });
        sendfax fax = new sendfax();
        fax.USER_ID = "demo";
        fax.PassWord = "secret";
        fax.ActionCode = ActionCodes.SingleSend;
        fax99file f = new fax99file();
        int size = 0;
        f.ScrName = src;
        f.FileContent = FaxFile.GetFile(src, ref size);
        f.FileSize = size;
        fax.SetFileItem(f);
        XmlDocument doc = new XmlDocument();
        doc.LoadXml(new RenlaTor().SingleSend(fax));
        Assert.Equal("demo", doc.SelectSingleNode("/DataInfo/UserInfo/UserName").InnerText);
        Assert.Equal(ActionCodes.SingleSend, doc.SelectSingleNode("/DataInfo/UserInfo/ActionCode").InnerText);
        Assert.Equal("AQID+g==", doc.SelectSingleNode("/DataInfo/FileInfo/FileContent").InnerText);
        Assert.Equal("4", doc.SelectSingleNode("/DataInfo/FileInfo/FileSize").InnerText);
        File.Delete(src);
    }

    [Fact]
    public void RequestsCarryMarkupCharactersAsText()
    {
        sendfax fax = new sendfax();
        fax.PassWord = "p&<w>";
        fax.SENDER = "Tom & Jerry";
        fax.RECEIVER = "<b>Ann</b>";
        XmlDocument doc = new XmlDocument();
        doc.LoadXml(new RenlaTor().SingleSend(fax));
        Assert.Equal("p&<w>", doc.SelectSingleNode("/DataInfo/UserInfo/PassWord").InnerText);
        Assert.Equal("Tom & Jerry", doc.SelectSingleNode("/DataInfo/FaxInfo/Sender").InnerText);
        Assert.Equal("<b>Ann</b>", doc.SelectSingleNode("/DataInfo/FaxInfo/Receiver").InnerText);

        User_Msg sms = new User_Msg();
        sms.Content = "a & b <c>";
        doc.LoadXml(new RenlaTor().Get_Param_SmsAdd(sms));
        Assert.Equal("a & b <c>", doc.SelectSingleNode("/DataInfo/MsgInfo/Content").InnerText);

        User_Info user = new User_Info();
        user.Address = "No. 1 <Rd>";
        user.Company = "A&B";
        doc.LoadXml(new RenlaTor().Get_Xml_UserInfo(user));
        Assert.Equal("No. 1 <Rd>", doc.SelectSingleNode("/DataInfo/UserConfig/Address").InnerText);
        Assert.Equal("A&B", doc.SelectSingleNode("/DataInfo/UserConfig/Company").InnerText);
    }
}
