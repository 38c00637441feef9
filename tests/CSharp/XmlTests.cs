using System.Data;
using System.IO;
using System.Xml;
using com.welronia.fax;
using com.welronia.file;
using com.welronia.XML;
using Xunit;

public class XmlTests
{
    [Fact]
    public void ErrorReplyReadsBack()
    {
        DataSet ds = ErrInfo.XlmToDataSet(ErrInfo.GetErrInfo("no such user", "201"));
        Assert.Equal("201", ds.Tables["ErrInfo"].Rows[0]["Code"]);
        Assert.Equal("no such user", ds.Tables["ErrInfo"].Rows[0]["Message"]);
    }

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
    public void FaxFileRoundTrip()
    {
        string src = Path.GetTempFileName(), dst = src + ".copy";
        File.WriteAllBytes(src, new byte[] { 0, 255, 128, 7, 9 });
        int size = 0;
        Assert.True(FaxFile.WriteFile(dst, FaxFile.GetFile(src, ref size), size));
        Assert.Equal(File.ReadAllBytes(src), File.ReadAllBytes(dst));
        File.Delete(src);
        File.Delete(dst);
    }
}
