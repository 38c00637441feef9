/*
 * Builds an XML error reply and parses XML text into a DataSet. GetErrInfo yields a DataInfo root
 * holding one ErrInfo element with Code, Message and Rows, and XmlToDataSet returns null rather
 * than throwing on any read failure.
 */
using System.Data;
using System.Xml;
using System.Security.Cryptography;

namespace com.welronia.XML
{
	/// <summary>
	/// XML 的摘要说明。
	/// </summary>
	public class ErrInfo
	{
		public ErrInfo()
		{
		}
		public static string GetErrInfo(string ErrMsg,string ErrCode) 
		{
			XmlDocument xDoc=new XmlDocument();
			XmlNode node=null;
			XmlElement el=null;
			XmlElement sel=null;
			xDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><DataInfo></DataInfo>");
			
			node=xDoc.SelectSingleNode("DataInfo");
			el=xDoc.CreateElement("ErrInfo");

			sel=xDoc.CreateElement("Code");	
			sel.InnerText=ErrCode;
			el.AppendChild(sel);
			
			sel=xDoc.CreateElement("Message");	
			sel.InnerText=ErrMsg;
			el.AppendChild(sel);
			sel=xDoc.CreateElement("Rows");	
			// Rows is always 0 in this reply.
			sel.InnerText="0";
			el.AppendChild(sel);

			node.AppendChild(el);
			return xDoc.OuterXml;
		}
		public static DataSet XmlToDataSet(string _xml) 
		{
			DataSet ds=new DataSet();
			try 
			{
				System.IO.StringReader StrStream=new System.IO.StringReader(_xml) ;
				XmlReaderSettings settings=new XmlReaderSettings();
				// DTDs are skipped and the resolver is null, so reading fetches no external
				// resources.
				settings.DtdProcessing=DtdProcessing.Ignore;
				settings.XmlResolver=null;
				ds.ReadXml(XmlReader.Create(StrStream,settings)); 
			}
			catch 
			{
				return null;
			}

			return ds;
		}
	}
}
