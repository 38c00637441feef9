using System.Data;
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
}
