/*
 * Builds XML strings for a fax and SMS service from model objects, and reads fax image files into
 * some of those strings. A single XmlDocument field is shared by every builder: each public
 * builder reloads it with a fresh root element, fills it and returns its OuterXml, so GetXML and
 * DoSave only see what the most recent builder left. Builders that take a credentials object write
 * a UserInfo block (AppCode, Key, Agent, UserName, PassWord, ActionCode) followed by one data
 * block. The Get_Fax99Clinet builders instead write an ErrInfo header with code 100 followed by
 * rows of stored data or file content. Paths built from the fax directory root pass through
 * GetFaxDirPath before FaxFile.GetFile reads them, and GetFile's result and size are written into
 * the XML.
 */
using System;
using System.IO;
using System.Xml;
using com.welronia.fax;
using com.welronia.XML;
using com.welronia.Model;
namespace com.welronia.XML
{
    /// <summary>
    /// Keep one instance per document being built, because every builder overwrites the same field.
    /// Each returned string is a separate snapshot, so a result from an earlier call stays usable
    /// after later calls replace the field.
    /// </summary>
    public class RenlaTor
    {
        /// <summary>
        /// Working document reused by all builders; LoadXml in each builder discards the previous
        /// contents, so nothing accumulates between calls.
        /// </summary>
        XmlDocument xmlDoc = new XmlDocument();
        /// <summary>
        /// Does no setup; the field initializer has already created the empty document that the
        /// first builder call fills.
        /// </summary>
        public RenlaTor()
        {
 
        }
         /// <summary>
         /// Serializes whichever document the last builder produced, without rebuilding anything,
         /// so it must follow a builder call to return useful content.
         /// </summary>
         public string GetXML()
        {
            return this.xmlDoc.OuterXml;
        }
        //短信发送创建
        public string Get_Param_SmsAdd(User_Msg obj)
        {
            // The element variables are reused for every child created below; each CreateElement
            // result is appended before the variable is reassigned, so no node is lost.
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            // The root element name comes from obj.Root and is spliced into the markup text, so it
            // must be a valid XML name or LoadXml throws XmlException; LoadXml also clears
            // whatever the previous builder left.
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            // SelectSingleNode treats obj.Root as an XPath expression, and for a plain element
            // name it matches the document element just created.
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            // Re-selects the UserInfo element just appended, which is the same node as xe1; the
            // credential fields below are appended under it in a fixed order.
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            // The UserName element carries the object's User_ID value.
            xe1.InnerText = obj.User_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);

            // The message block is filled completely before being attached, so it lands after
            // UserInfo. Setting InnerText stores each value as text, so characters such as < or &
            // are escaped in the output instead of forming markup.
            xe1 = xmlDoc.CreateElement("MsgInfo");
            xe2 = xmlDoc.CreateElement("SmsType");//短信类型
            xe2.InnerText = obj.SmsType;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Mobile");//手机号码
            xe2.InnerText = obj.Mobile;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Content");//短信内容
            xe2.InnerText = obj.Content;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Count");
            xe2.InnerText = obj.Count;
            xe1.AppendChild(xe2);
            root.AppendChild(xe1);
            // The returned string and the shared field hold the same document until another
            // builder runs.
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Writes the current shared document to a fixed file path, so it only saves something
        /// useful after a builder call; XmlDocument.Save replaces any existing file at that path.
        /// </summary>
        public void DoSave()
        {
            this.xmlDoc.Save(@"c:\11.xml");
        }
        /// <summary>
        /// Thin wrapper over string.Split used by GetFileName; a null aCode throws
        /// NullReferenceException.
        /// </summary>
        private  string[] Split(string aCode, char aChar)
        {
            return aCode.Split(aChar);
        }
        /// <summary>
        /// Builds the single-recipient fax submission: credentials, one FaxInfo block with the job
        /// settings, then one FileInfo element per attached file. MultiSend writes the same layout
        /// with address-book entries appended, so a field added here normally belongs there as
        /// well.
        /// </summary>
        public string SingleSend(sendfax obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            int count = 0;
            // As in the other builders, this reload discards the previous document, and obj.Root
            // must be a valid element name.
            xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.USER_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);
            // FaxInfo repeats AppCode and the user id that UserInfo already carries, under the
            // element names AppCode and User_ID.
            xe1 = xmlDoc.CreateElement("FaxInfo");
            xe2 = xmlDoc.CreateElement("AppCode");
            xe2.InnerText = obj.AppCode;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("User_ID");
            xe2.InnerText = obj.USER_ID;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Fax_Num");
            xe2.InnerText = obj.FAX_NUM;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Send_Status");
            // Non-string fields are written with ToString, so their text follows the default
            // formatting of their types.
            xe2.InnerText = obj.SEND_STATUS.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Caller_Num");
            xe2.InnerText = obj.CALLER_NUM;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Submit_Time");
            // Both times go through FormatDate, which writes unpadded numbers in year-month-day
            // hour:minute:second order.
            xe2.InnerText = FormatDate(obj.SUBMIT_TIME);
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Send_Time");
            xe2.InnerText = FormatDate(obj.SEND_TIME);
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Multi_Send");
            xe2.InnerText = obj.MULTI_SEND.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("IsTran");
            xe2.InnerText = obj.IsTran.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Fax_Pages");
            xe2.InnerText = obj.FAX_PAGES.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Page_Head");
            xe2.InnerText = obj.PAGE_HEAD.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Sender");
            xe2.InnerText = obj.SENDER;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Receiver");
            xe2.InnerText = obj.RECEIVER;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Resend_Times");
            xe2.InnerText = obj.RESEND_TIMES.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Resend_Delay");
            xe2.InnerText = obj.RESEND_DELAY.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("AddFlag");
            xe2.InnerText = obj.addflag.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("BatchNo");
            xe2.InnerText = obj.BatchNo;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("APPROVAL");
            xe2.InnerText = obj.APPROVAL;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("AddrBookTitle");
            xe2.InnerText = obj.AddrBookTitle;
            xe1.AppendChild(xe2);    
            // FaxInfo is attached only after all its children are added, so it follows UserInfo as
            // the second child of the root.
            root.AppendChild(xe1);

            // GetFileCount bounds the loop and GetFileItem is called with indexes 0 to count-1;
            // with a count of zero the loop is skipped and no FileInfo element is written.
            count = obj.GetFileCount();
            if (count > 0)
            {
                fax99file o = null;
                for (int i = 0; i < count; i++)
                {
                    o = obj.GetFileItem(i);
                    xe1 = xmlDoc.CreateElement("FileInfo");
                    xe2 = xmlDoc.CreateElement("SrcName");
                    // Only the part after the last backslash of the source path is written, so a
                    // source path a\b\report.doc produces report.doc.
                    xe2.InnerText = GetFileName(o.ScrName);
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("ObjName");
                    // ObjName is set from a fixed one-space string, not from the file item.
                    xe2.InnerXml = " ";
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("FileContent");
                    xe2.InnerText = o.FileContent;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("FileSize");
                    xe2.InnerText = o.FileSize.ToString();
                    xe1.AppendChild(xe2);
                    // Each FileInfo is appended to the root, not inside FaxInfo, so files appear
                    // as siblings after FaxInfo in item order.
                    root.AppendChild(xe1);
                }
            }
            return this.xmlDoc.OuterXml;
             
        }
        /// <summary>
        /// Writes the same credentials, FaxInfo and FileInfo layout as SingleSend, then one TXLInfo
        /// element per address-book entry. Every value is taken from obj, and the files and entries
        /// come from its indexed getters.
        /// </summary>
        public string MultiSend(sendfax obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            int count = 0;
            // Reloading the shared document here also discards any result from an earlier
            // SingleSend on this instance.
            xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.USER_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("FaxInfo");
            xe2 = xmlDoc.CreateElement("AppCode");
            xe2.InnerText = obj.AppCode;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("User_ID");
            xe2.InnerText = obj.USER_ID;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Fax_Num");
            xe2.InnerText = obj.FAX_NUM;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Send_Status");
            xe2.InnerText = obj.SEND_STATUS.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Caller_Num");
            xe2.InnerText = obj.CALLER_NUM;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Submit_Time");
            xe2.InnerText = FormatDate(obj.SUBMIT_TIME);
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Send_Time");
            xe2.InnerText = FormatDate(obj.SEND_TIME);
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Multi_Send");
            xe2.InnerText = obj.MULTI_SEND.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("IsTran");
            xe2.InnerText = obj.IsTran.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Fax_Pages");
            xe2.InnerText = obj.FAX_PAGES.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Page_Head");
            xe2.InnerText = obj.PAGE_HEAD.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Sender");
            xe2.InnerText = obj.SENDER;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Receiver");
            xe2.InnerText = obj.RECEIVER;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Resend_Times");
            xe2.InnerText = obj.RESEND_TIMES.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("Resend_Delay");
            xe2.InnerText = obj.RESEND_DELAY.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("AddFlag");
            xe2.InnerText = obj.addflag.ToString();
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("BatchNo");
            xe2.InnerText = obj.BatchNo;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("APPROVAL");
            xe2.InnerText = obj.APPROVAL;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("AddrBookTitle");
            xe2.InnerText = obj.AddrBookTitle;
            xe1.AppendChild(xe2);          
            root.AppendChild(xe1);
           

            // File elements are written before address-book elements, so a reader walking the
            // root's children sees all FileInfo entries first.
            count = obj.GetFileCount();
            if (count > 0)
            {
                fax99file o = null;
                for (int i = 0; i < count; i++)
                {
                    o = obj.GetFileItem(i);
                    xe1 = xmlDoc.CreateElement("FileInfo");
                    xe2 = xmlDoc.CreateElement("SrcName");
                    xe2.InnerText = GetFileName(o.ScrName);
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("ObjName");
                    xe2.InnerXml = " ";
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("FileContent");
                    xe2.InnerText = o.FileContent;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("FileSize");
                    xe2.InnerText = o.FileSize.ToString();
                    xe1.AppendChild(xe2);
                    root.AppendChild(xe1);
                }
            }
            // GetTXLCount of zero leaves out every TXLInfo element; otherwise items 0 to count-1
            // are written in order.
            count = obj.GetTXLCount();
            if (count > 0)
            {
                txl o = null;
                for (int i = 0; i < count; i++)
                {
                    o = obj.GetTXLItem(i);
                    xe1 = xmlDoc.CreateElement("TXLInfo");
                    xe2 = xmlDoc.CreateElement("Receiver");
                    xe2.InnerText = o.Receiver;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("ToCompany");
                    xe2.InnerText = o.ToCompany;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Fax_Num");
                    xe2.InnerText = o.Fax_Num;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("OrderID");
                    // OrderID is converted with ToString, while the other three entry fields are
                    // written as the strings held on the entry.
                    xe2.InnerText = o.OrderID.ToString();
                    xe1.AppendChild(xe2);
                    root.AppendChild(xe1);
                }
            }
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// 得到传真状态
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        public string GetFaxStatus(sendfax obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            // The document is replaced here, like in every other builder, so the caller must take
            // the return value before building the next request.
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.USER_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("FaxInfo");
            xe2 = xmlDoc.CreateElement("AppCode");
            xe2.InnerText = obj.AppCode;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("AddrBookTitle");
            xe2.InnerText = obj.AddrBookTitle;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("User_ID");
            xe2.InnerText = obj.USER_ID;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("BatchNo");
            xe2.InnerText = obj.BatchNo;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("IDList");
            // IDList is copied as one text value, so any separators inside it are passed through
            // unchanged.
            xe2.InnerText = obj.IDList;
            xe1.AppendChild(xe2);
            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Builds a received-fax list query whose FaxInfo carries the SDate and EDate strings as
        /// given, not through FormatDate, and the FLAG value through ToString.
        /// </summary>
        public string GetFaxRecvList(sendfax obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.USER_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);
            // The query block starts with AppCode and User_ID, repeating values already in
            // UserInfo.
            xe1 = xmlDoc.CreateElement("FaxInfo");
            xe2 = xmlDoc.CreateElement("AppCode");
            xe2.InnerText = obj.AppCode;
            xe1.AppendChild(xe2);
            xe2 = xmlDoc.CreateElement("User_ID");
            xe2.InnerText = obj.USER_ID;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("SDate");
            xe2.InnerText = obj.SDate;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("EDate");
            xe2.InnerText = obj.EDate;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Flag");
            xe2.InnerText = obj.FLAG.ToString();
            xe1.AppendChild(xe2);
            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Builds a single received-fax query whose FaxInfo holds only the ID, without the AppCode
        /// and User_ID that the other queries repeat.
        /// </summary>
        public string GetFaxRecvItem(sendfax obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.USER_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("FaxInfo");
            xe2 = xmlDoc.CreateElement("ID");
            // ID is converted with ToString, so its text is whatever that conversion produces for
            // the field's type.
            xe2.InnerText = obj.ID.ToString();
            xe1.AppendChild(xe2);
            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Turns the status rows already loaded into obj into a reply: an ErrInfo header with code
        /// 100 and the row count, then one FaxInfo per row in GetStsItem order. With no rows it
        /// returns the result of ErrInfo.GetErrInfo with code 224 instead, and the shared document
        /// keeps only its empty root.
        /// </summary>
        public string Get_Fax99Clinet_FaxInfo(sendfax obj)
        {
            XmlNode root = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            int n = 0;
            // obj.Root still names the root element even though no credentials block is written.
            xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            // The row count decides between the data reply and the code 224 reply, and it also
            // bounds the loop below.
            n = obj.GetStsCount();
            if (n > 0)
            {
                xe1 = xmlDoc.CreateElement("ErrInfo");
                xe2 = xmlDoc.CreateElement("Code");
                // Code and Message are fixed literals; only Rows depends on the data, so three
                // status rows produce Rows 3.
                xe2.InnerText = "100";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Message");
                xe2.InnerText = " ";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Rows");
                xe2.InnerText = n.ToString();
                xe1.AppendChild(xe2);
                root.AppendChild(xe1);

                // The instance created here is replaced by GetStsItem on the first pass; the loop
                // only runs when n is at least 1.
                StatusInfo o = new StatusInfo();
                for (int i = 0; i < n; i++)
                {
                    o = obj.GetStsItem(i);
                    xe1 = xmlDoc.CreateElement("FaxInfo");
                    xe2 = xmlDoc.CreateElement("ID");
                    xe2.InnerText = o.ID;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("BatchNo");
                    xe2.InnerText = o.BatchNo;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("OrderID");
                    xe2.InnerText = o.OrderID;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Seconds");
                    xe2.InnerText = o.Seconds;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Used_Value");
                    xe2.InnerText = o.Used_Value;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Send_Status");
                    xe2.InnerText = o.Send_Status;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Failed_Reason");
                    xe2.InnerText = o.Failed_Reason;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Sent_Pages");
                    // The element is named Sent_Pages and is filled from the Send_Pages field.
                    xe2.InnerText = o.Send_Pages;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Multi_Send");
                    xe2.InnerText = o.Multi_Send;
                    xe1.AppendChild(xe2);
                    root.AppendChild(xe1);
                }
                return this.xmlDoc.OuterXml;
            }
            else
                return ErrInfo.GetErrInfo("查询数据无记录", "224");
        }
        /// <summary>
        /// Writes the same rows as Get_Fax99Clinet_FaxInfo and, in addition, reads one sent fax
        /// image and adds its content and size. No rows gives the code 224 reply without touching
        /// any file.
        /// </summary>
        public string down_Fax99Clinet_FaxInfo(sendfax obj,string downfile)
        {
            XmlNode root = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            int n = 0;
            fax99file faxFile = new fax99file();
            // Starts at 0 and is set by FaxFile.GetFile through its ref argument.
            int fileSize = 0;
            // obj.Root is used as the root name exactly as in the other reply builders.
            xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            n = obj.GetStsCount();
            if (n > 0)
            {
                xe1 = xmlDoc.CreateElement("ErrInfo");
                xe2 = xmlDoc.CreateElement("Code");
                xe2.InnerText = "100";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Message");
                xe2.InnerText = " ";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Rows");
                xe2.InnerText = n.ToString();
                xe1.AppendChild(xe2);
                // The header is attached before any rows, so ErrInfo is always the first child of
                // a non-empty reply.
                root.AppendChild(xe1);

                StatusInfo o = new StatusInfo();
                for (int i = 0; i < n; i++)
                {
                    o = obj.GetStsItem(i);
                    xe1 = xmlDoc.CreateElement("FaxInfo");
                    xe2 = xmlDoc.CreateElement("ID");
                    xe2.InnerText = o.ID;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("BatchNo");
                    xe2.InnerText = o.BatchNo;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("OrderID");
                    xe2.InnerText = o.OrderID;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Seconds");
                    xe2.InnerText = o.Seconds;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Used_Value");
                    xe2.InnerText = o.Used_Value;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Send_Status");
                    xe2.InnerText = o.Send_Status;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Failed_Reason");
                    xe2.InnerText = o.Failed_Reason;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Sent_Pages");
                    xe2.InnerText = o.Send_Pages;
                    xe1.AppendChild(xe2);
                    xe2 = xmlDoc.CreateElement("Multi_Send");
                    xe2.InnerText = o.Multi_Send;
                    xe1.AppendChild(xe2);
                    root.AppendChild(xe1);
                }
                #region 读取文件
                // After the loop, o and xe1 still refer to the last row, so the file read is the
                // one named by that row and the content lands inside the last FaxInfo. The stem is
                // the text before the first dot, so abc.tif gives abc.
                string fax_old = o.NewFaxFile.Split('.')[0];

                // The path is the fax root, a folder from characters 0-3 and 5-6 of Submit_Time, a
                // folder from characters 8-9, then Send and the stem with _.tif. A Submit_Time
                // shaped like YYYY-MM-DD gives folders YYYYMM and DD; fewer than ten characters
                // makes Substring throw ArgumentOutOfRangeException, which is not caught here, and
                // a path outside the root makes GetFaxDirPath throw ArgumentException.
                faxFile.ScrName = GetFaxDirPath(@"D:\faxdir\" + o.Submit_Time.Substring(0, 4) + o.Submit_Time.Substring(5, 2) + @"\" + o.Submit_Time.Substring(8, 2) + @"\Send\" + fax_old + "_.tif");

                // GetFile returns the content as a string and reports its size through fileSize;
                // both are kept on faxFile and then written out.
                faxFile.FileContent = com.welronia.file.FaxFile.GetFile(faxFile.ScrName, ref fileSize);//读取新文件
                faxFile.FileSize = fileSize;

                xe2 = xmlDoc.CreateElement("FileContent");
                xe2.InnerText = faxFile.FileContent;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("FileSize");
                xe2.InnerText = faxFile.FileSize.ToString();
                xe1.AppendChild(xe2);
                // Appending the last FaxInfo again moves it to the end of the root's children,
                // where it already is, so the order stays the same.
                root.AppendChild(xe1);
                #endregion
                #region 文件流
              
                return this.xmlDoc.OuterXml;
                #endregion
            }
            else
                return ErrInfo.GetErrInfo("查询数据无记录", "224");
        }

        /// <summary>
        /// Lists received fax IDs from the status rows: an ErrInfo header with code 100 but no Rows
        /// element, then one FaxInfo holding only the ID per row; no rows gives the code 224 reply.
        /// </summary>
        public string Get_Fax99Clinet_RecvFaxList(sendfax obj)
        {
            XmlNode root = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            int n = 0;
            xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            // Zero rows skips the whole data branch, so no header and no FaxInfo elements are
            // added to the reloaded document.
            n = obj.GetStsCount();
            if (n > 0)
            {
                xe1 = xmlDoc.CreateElement("ErrInfo");
                xe2 = xmlDoc.CreateElement("Code");
                xe2.InnerText = "100";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Message");
                xe2.InnerText = " ";
                xe1.AppendChild(xe2);
                root.AppendChild(xe1);

                StatusInfo o = new StatusInfo();
                for (int i = 0; i < n; i++)
                {
                    // Each pass takes row i and writes only its ID, so the reply keeps the row
                    // order from GetStsItem.
                    o = obj.GetStsItem(i);
                    xe1 = xmlDoc.CreateElement("FaxInfo");
                    xe2 = xmlDoc.CreateElement("ID");
                    xe2.InnerText = o.ID;
                    xe1.AppendChild(xe2);
                    root.AppendChild(xe1);
                }
                return this.xmlDoc.OuterXml;
            }
            else
                return ErrInfo.GetErrInfo("查询数据无记录", "224");
        }

        /// <summary>
        /// Builds the reply for one received fax under a fixed DataInfo root: ErrInfo with code
        /// 100, then a FaxInfo block with the line and caller details and the file content. Any
        /// exception inside the try block, such as a short Recv_Time, a path outside the fax root
        /// or a failed read, becomes an ErrInfo.GetErrInfo reply with code 200 carrying the
        /// exception message.
        /// </summary>
        public string Get_Fax99Clinet_RecvFaxItem(RecvInfo obj)
        {
            XmlNode root = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            fax99file o = new fax99file();
            int n = 0;
            try
            {
                // The root is the fixed name DataInfo rather than a name taken from the argument.
                xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><DataInfo></DataInfo>");
                root = xmlDoc.SelectSingleNode("DataInfo");
                xe1 = xmlDoc.CreateElement("ErrInfo");
                xe2 = xmlDoc.CreateElement("Code");
                xe2.InnerText = "100";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Message");
                xe2.InnerText = " ";
                xe1.AppendChild(xe2);
                root.AppendChild(xe1);

                // FaxInfo is filled completely before being attached. If anything throws part way,
                // the method returns the error reply instead of this document, though the shared
                // field still holds the partly built content.
                xe1 = xmlDoc.CreateElement("FaxInfo");

                xe2 = xmlDoc.CreateElement("Line_Num");
                xe2.InnerText = obj.Line_Num;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Extension");
                xe2.InnerText = obj.Extension;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Fax_File");
                xe2.InnerText = obj.Fax_File;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Caller_ID");
                xe2.InnerText = obj.Caller_ID;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Recv_Pages");
                xe2.InnerText = obj.Recv_Pages;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Recv_Time");
                xe2.InnerText = obj.Recv_Time;
                xe1.AppendChild(xe2);
                //文件流
                o.ScrName = GetFaxDirPath(@"D:\faxdir\" + obj.Recv_Time.Substring(0,4) + obj.Recv_Time.Substring(5, 2) + @"\" + obj.Recv_Time.Substring(8, 2) + @"\Recv\" + obj.Fax_File + ".tif");
                // n starts at 0 and holds the size GetFile reports, which becomes FileSize.
                o.FileContent = com.welronia.file.FaxFile.GetFile(o.ScrName, ref n);
                o.FileSize = n;

                xe2 = xmlDoc.CreateElement("FileContent");
                xe2.InnerText = o.FileContent;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("FileSize");
                xe2.InnerText = o.FileSize.ToString();
                xe1.AppendChild(xe2);
                root.AppendChild(xe1);
            }
            catch (Exception ex)
            {
                // The error reply replaces the whole result, so a caller sees either the full data
                // document or the code 200 document.
                return ErrInfo.GetErrInfo(ex.Message, "200");
            }
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Works like the received-item reply, but the file path is the newfile argument used as
        /// given. FaxInfo holds BatchNo and that path as fax_file, followed by the content and
        /// size; errors in the try block become a code 200 reply with the exception message.
        /// </summary>
        public string Get_Fax99Clinet_sendfileItem(string newfile,string BatchNo)
        {
            XmlNode root = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            fax99file o = new fax99file();
            int n = 0;
            try
            {
                // The root is fixed as DataInfo, as in the received-item reply.
                xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><DataInfo></DataInfo>");
                root = xmlDoc.SelectSingleNode("DataInfo");
                xe1 = xmlDoc.CreateElement("ErrInfo");
                xe2 = xmlDoc.CreateElement("Code");
                xe2.InnerText = "100";
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("Message");
                xe2.InnerText = " ";
                xe1.AppendChild(xe2);
                root.AppendChild(xe1);

                xe1 = xmlDoc.CreateElement("FaxInfo");

                xe2 = xmlDoc.CreateElement("BatchNo");
                xe2.InnerText = BatchNo;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("fax_file");
                xe2.InnerText = newfile;
                xe1.AppendChild(xe2);
                //文件流
                o.ScrName =newfile;
                o.FileContent = com.welronia.file.FaxFile.GetFile(o.ScrName, ref n);
                o.FileSize = n;

                xe2 = xmlDoc.CreateElement("FileContent");
                xe2.InnerText = o.FileContent;
                xe1.AppendChild(xe2);
                xe2 = xmlDoc.CreateElement("FileSize");
                xe2.InnerText = o.FileSize.ToString();
                xe1.AppendChild(xe2);
                root.AppendChild(xe1);
            }
            catch (Exception ex)
            {
                // Any exception, including one from GetFile, ends here and discards the data
                // reply.
                return ErrInfo.GetErrInfo(ex.Message, "200");
            }
            return this.xmlDoc.OuterXml;
        }

        //用户的基本信息
        public string Get_Xml_UserPassWord(User_Pwd obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.User_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);
            // The new password goes under UserConfig while the current one stays in UserInfo, so
            // both appear in the same document.
            xe1 = xmlDoc.CreateElement("UserConfig");
            xe2 = xmlDoc.CreateElement("PassWord");
            xe2.InnerText = obj.NewPwd;
            xe1.AppendChild(xe2);
            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Builds a settings update: credentials plus a UserConfig block with the mobile number and
        /// the five flag strings Flag1 to Flag5 in that order.
        /// </summary>
        public string Get_Xml_UserSms(User_Sms obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.User_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);

            // The settings block is attached after UserInfo and its values are written as the
            // strings held on obj.
            xe1 = xmlDoc.CreateElement("UserConfig");
            xe2 = xmlDoc.CreateElement("Mobile");
            xe2.InnerText = obj.Mobile;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Flag1");
            xe2.InnerText = obj.Flag1;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Flag2");
            xe2.InnerText = obj.Flag2;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Flag3");
            xe2.InnerText = obj.Flag3;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Flag4");
            xe2.InnerText = obj.Flag4;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Flag5");
            xe2.InnerText = obj.Flag5;
            xe1.AppendChild(xe2);


            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }

        /// <summary>
        /// Builds an update with credentials plus a UserConfig block holding Email and then ClsID,
        /// both as strings from obj.
        /// </summary>
        public string Get_Xml_UserEmail(User_Email obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.User_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);

            // ClsID follows Email, matching the order read back by the EmailSettings case of the
            // other overload, which writes ClsID first.
            xe1 = xmlDoc.CreateElement("UserConfig");
            xe2 = xmlDoc.CreateElement("Email");
            xe2.InnerText = obj.Email;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("ClsID");
            xe2.InnerText = obj.ClsID;
            xe1.AppendChild(xe2);


            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// Builds a profile update: credentials plus a UserConfig block of twelve fields from
        /// UserNames to UserCode2, with element names such as PostCord written as spelled.
        /// </summary>
        public string Get_Xml_UserInfo(User_Info obj)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            XmlElement xe2 = null;
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><" + obj.Root + "></" + obj.Root + ">");
            root = xmlDoc.SelectSingleNode(obj.Root);
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            xe1 = xmlDoc.CreateElement("AppCode");
            xe1.InnerText = obj.AppCode;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Key");
            xe1.InnerText = obj.Key;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("Agent");
            xe1.InnerText = obj.Agent;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("UserName");
            xe1.InnerText = obj.User_ID;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("PassWord");
            xe1.InnerText = obj.PassWord;
            userInfo.AppendChild(xe1);
            xe1 = xmlDoc.CreateElement("ActionCode");
            xe1.InnerText = obj.ActionCode;
            userInfo.AppendChild(xe1);

            // Every value is a string from obj, so no ToString conversions appear in this block.
            xe1 = xmlDoc.CreateElement("UserConfig");
            xe2 = xmlDoc.CreateElement("UserNames");
            xe2.InnerText = obj.UserNames;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Sender");
            xe2.InnerText = obj.Sender;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("SenderCompany");
            xe2.InnerText = obj.SenderCompany;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Tel");
            xe2.InnerText = obj.Tel;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("MobileNum");
            xe2.InnerText = obj.MobileNum;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Email");
            xe2.InnerText = obj.Email;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("City");
            xe2.InnerText = obj.City;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("PostCord");
            xe2.InnerText = obj.PostCord;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Address");
            xe2.InnerText = obj.Address;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("Company");
            xe2.InnerText = obj.Company;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("UserCode1");
            xe2.InnerText = obj.UserCode1;
            xe1.AppendChild(xe2);

            xe2 = xmlDoc.CreateElement("UserCode2");
            xe2.InnerText = obj.UserCode2;
            xe1.AppendChild(xe2);

            root.AppendChild(xe1);
            return this.xmlDoc.OuterXml;
        }
        /// <summary>
        /// This overload is chosen by argument type and writes a DataInfo root with one UserInfo
        /// element whose children depend on actioncode, with no credentials. The case labels are
        /// ActionCodes members; any other value skips every case and returns DataInfo with an empty
        /// UserInfo.
        /// </summary>
        public string Get_Xml_UserInfo(UserInfo obj, string actioncode)
        {
            XmlNode root = null;
            XmlNode userInfo = null;
            XmlElement xe1 = null;
            // The root name is fixed here, unlike the request builders, which take it from the
            // object.
            this.xmlDoc.LoadXml("<?xml version=\"1.0\" encoding=\"utf-8\" ?><DataInfo></DataInfo>");
            root = xmlDoc.SelectSingleNode("DataInfo");
            xe1 = xmlDoc.CreateElement("UserInfo");
            root.AppendChild(xe1);
            userInfo = root.SelectSingleNode("UserInfo");
            switch (actioncode)
            {
                
                // The Login reply writes fourteen account fields, each passed through ToString.
                case ActionCodes.Login:
                    xe1 = xmlDoc.CreateElement("User_ID");
                    xe1.InnerText = obj.User_ID.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("UserType");
                    xe1.InnerText = obj.UserType.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("AreaID");
                    xe1.InnerText = obj.AreaID.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("FaxNum");
                    xe1.InnerText = obj.FaxNum.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("FaxNum_EX");
                    xe1.InnerText = obj.FaxNum_EX.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("OpenDate");
                    xe1.InnerText = obj.OpenDate.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("EndDate");
                    xe1.InnerText = obj.EndDate.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("MobileNum");
                    xe1.InnerText = obj.MobileNum.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Email");
                    xe1.InnerText = obj.Email.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Tel_Num");
                    xe1.InnerText = obj.Tel_Num.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Address");
                    xe1.InnerText = obj.Address.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Total_Recharge_Value");
                    xe1.InnerText = obj.Total_Recharge_Value.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Balance");
                    xe1.InnerText = obj.Balance.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("TOTAL_USED_VALUE");
                    xe1.InnerText = obj.TOTAL_USED_VALUE.ToString();
                    userInfo.AppendChild(xe1);
                    // userInfo is already the root's only child, so appending it again leaves the
                    // document unchanged.
                    root.AppendChild(userInfo);
                    break;
                case ActionCodes.Balance:
                    xe1 = xmlDoc.CreateElement("Balance");
                    xe1.InnerText = obj.Balance.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Freeze");
                    xe1.InnerText = obj.Freeze.ToString();
                    userInfo.AppendChild(xe1);
                    // UserNames is filled from True_Name, as in the PersonalInfo case.
                    xe1 = xmlDoc.CreateElement("UserNames");
                    xe1.InnerText = obj.True_Name;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Total_Recharge_Value");
                    xe1.InnerText = obj.Total_Recharge_Value.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Total_Recharge_Value");
                    xe1.InnerText = obj.Total_Recharge_Value.ToString();
                    userInfo.AppendChild(xe1);
                    root.AppendChild(xe1);
                    break;
                // Uses the same element names as the UserConfig block of the other
                // Get_Xml_UserInfo overload, but places UserNames after SenderCompany, fills Tel
                // from Tel_Num and fills UserNames from True_Name.
                case ActionCodes.PersonalInfo:
                    xe1 = xmlDoc.CreateElement("Sender");
                    xe1.InnerText = obj.Sender;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("SenderCompany");
                    xe1.InnerText = obj.SenderCompany;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("UserNames");
                    xe1.InnerText = obj.True_Name;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Tel");
                    xe1.InnerText = obj.Tel_Num;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("MobileNum");
                    xe1.InnerText = obj.MobileNum;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Email");
                    xe1.InnerText = obj.Email;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("City");
                    xe1.InnerText = obj.City;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("PostCord");
                    xe1.InnerText = obj.PostCord;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Address");
                    xe1.InnerText = obj.Address;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Company");
                    xe1.InnerText = obj.Company;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("UserCode1");
                    xe1.InnerText = obj.UserCode1;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("UserCode2");
                    xe1.InnerText = obj.UserCode2;
                    userInfo.AppendChild(xe1);
                    root.AppendChild(userInfo);
                    break;
                // Mobile comes from MobileNum and each flag goes through ToString, matching the
                // element names Get_Xml_UserSms writes.
                case ActionCodes.SmsSettings:
                    xe1 = xmlDoc.CreateElement("Mobile");
                    xe1.InnerText = obj.MobileNum;
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Flag1");
                    xe1.InnerText = obj.Flag1.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Flag2");
                    xe1.InnerText = obj.Flag2.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Flag3");
                    xe1.InnerText = obj.Flag3.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Flag4");
                    xe1.InnerText = obj.Flag4.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Flag5");
                    xe1.InnerText = obj.Flag5.ToString();
                    userInfo.AppendChild(xe1);
                    root.AppendChild(userInfo);
                    break;
                // The ClsID element carries Email_Need, using the ClsID name that
                // Get_Xml_UserEmail also writes.
                case ActionCodes.EmailSettings:
                    xe1 = xmlDoc.CreateElement("ClsID");
                    xe1.InnerText = obj.Email_Need.ToString();
                    userInfo.AppendChild(xe1);
                    xe1 = xmlDoc.CreateElement("Email");
                    xe1.InnerText = obj.Email;
                    userInfo.AppendChild(xe1);
                    root.AppendChild(userInfo);
                    break;
            }
            // Returned even when no case matched, so the caller always gets at least the DataInfo
            // root with UserInfo.
            return this.xmlDoc.OuterXml;
        }
       /// <summary>
       /// Joins the DateTime parts with - and : without zero padding. Month 3, day 7, hour 9,
       /// minute 5 and second 0 appear as 3-7 9:5:0 after the year, so the text length varies with
       /// the values.
       /// </summary>
       private string FormatDate(DateTime dt)
        {
           return dt.Year.ToString() + "-" + dt.Month.ToString() + "-" + dt.Day.ToString() + " " + dt.Hour.ToString() + ":" + dt.Minute.ToString() + ":" + dt.Second.ToString();
        }
        /// <summary>
        /// Normalizes path with Path.GetFullPath, which resolves . and .. segments, and accepts it
        /// only if the result begins with the full form of the fax root, compared without regard to
        /// case. A Fax_File of ..\..\..\..\other climbs above the root through Recv, the day and
        /// month folders and the root itself, so an ArgumentException is thrown.
        /// </summary>
        private static string GetFaxDirPath(string path)
        {
            // The root is expanded the same way as the candidate path, so the prefix comparison is
            // between two full paths.
            string baseDir = Path.GetFullPath(@"D:\faxdir\").TrimEnd('/');
            string fullPath = Path.GetFullPath(path);
            if (!fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase))
                throw new ArgumentException("文件路径无效");
            // The normalized form, not the input, is returned, so the caller reads the resolved
            // location.
            return fullPath;
        }
        //得到文件名
        private string GetFileName(string filepath)
        {
            // Returns the text after the last backslash: a\b\c.doc gives c.doc, and a name with no
            // backslash comes back whole.
            string[] f1 = this.Split(filepath, '\\');
            return f1[f1.Length - 1];
        }
        /// <summary>
        /// Returns url unchanged.
        /// </summary>
        public string newurl(string url)
        {
            return url;
        }
    }
}
