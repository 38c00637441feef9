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
}
