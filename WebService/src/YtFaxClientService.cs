using System;
using System.Data;
using System.IO;
using System.Web.Services;
using System.Xml;
using com.welronia.fax;
using com.welronia.XML;

namespace com.welronia.WebService
{
	/// <summary>
	/// 传真客户端的 Web 服务：YtDoAction 收 RenlaTor 生成的请求 XML，按 UserInfo/ActionCode 调用业务层，
	/// 用 RenlaTor/ErrInfo 生成应答 XML
	/// </summary>
	[WebService(Namespace = "http://tempuri.org/")]
	public class YtFaxClientService : System.Web.Services.WebService
	{
		/// <summary>
		/// 上传的传真文件存放处，即 RenlaTor 读取传真文件的根
		/// </summary>
		public const string FaxDir = @"D:\faxdir\";

		[WebMethod]
		public string YtDoAction(string xml)
		{
			XmlDocument doc = new XmlDocument();
			try
			{
				doc.LoadXml(xml);
			}
			catch (Exception)
			{
				return ErrInfo.GetErrInfo("请求格式错误", "201");
			}
			XmlNode root = doc.DocumentElement;
			string appcode = Text(root, "UserInfo/AppCode");
			string agent = Text(root, "UserInfo/Agent");
			string user = Text(root, "UserInfo/UserName");
			string pw = Text(root, "UserInfo/PassWord");
			string action = Text(root, "UserInfo/ActionCode");
			if (user == "" || action == "")
				return ErrInfo.GetErrInfo("参数错误", "201");
			try
			{
				com.welronia.bll.Sys_Users users = new com.welronia.bll.Sys_Users();
				if (action == ActionCodes.SavePassword)
				{
					if (users.UpdatePassWord(appcode, user, pw, Text(root, "UserConfig/PassWord"), 10) > 0)
						return Ok();
					return ErrInfo.GetErrInfo("原密码不正确", "210");
				}
				int credit = users.CheckSysUser(appcode, user, pw);
				if (credit != 1)
					return CreditError(credit);
				switch (action)
				{
					case ActionCodes.Login:
					case ActionCodes.Balance:
					case ActionCodes.PersonalInfo:
					case ActionCodes.SmsSettings:
					case ActionCodes.EmailSettings:
						com.welronia.Model.UserInfo info = users.GetUserInfo(appcode, user, pw, action);
						if (info == null)
							return ErrInfo.GetErrInfo("账户不可用", "212");
						return new RenlaTor().Get_Xml_UserInfo(info, action);
					case ActionCodes.SingleSend:
						return SingleSend(root, appcode, user);
					case ActionCodes.MultiSend:
						return MultiSend(root, appcode, agent, user, pw);
					case ActionCodes.FaxStatus:
						return FaxStatus(new com.welronia.bll.Fax_Send().Get_Fax99Clinet_FaxInfo(user, Text(root, "FaxInfo/BatchNo"), Text(root, "FaxInfo/IDList")));
					case ActionCodes.RecvList:
						return RecvList(root, user);
					case ActionCodes.RecvItem:
						return RecvItem(root, user);
					case ActionCodes.SaveSmsSettings:
						users.Update_Config_Sms(appcode, user, Int(root, "UserConfig/Flag1"), Int(root, "UserConfig/Flag2"), Int(root, "UserConfig/Flag3"),
							Int(root, "UserConfig/Flag4"), Int(root, "UserConfig/Flag5"), Text(root, "UserConfig/Mobile"));
						return Ok();
					case ActionCodes.SaveEmailSettings:
						users.Update_Config_Email(appcode, user, Int(root, "UserConfig/ClsID"), Text(root, "UserConfig/Email"));
						return Ok();
					case ActionCodes.SavePersonalInfo:
						return SavePersonalInfo(root, appcode, user, users);
					case ActionCodes.SmsAdd:
						com.welronia.Model.Sms_Multi sms = new com.welronia.Model.Sms_Multi();
						sms.User_ID = user;
						sms.SendType = Int(root, "MsgInfo/SmsType");
						sms.Mobile = Text(root, "MsgInfo/Mobile");
						sms.Content = Text(root, "MsgInfo/Content");
						sms.Count = Int(root, "MsgInfo/Count");
						if (sms.Mobile == "" || sms.Content == "")
							return ErrInfo.GetErrInfo("参数错误", "201");
						new com.welronia.bll.SMS().Add(sms);
						return Ok();
					case ActionCodes.NewSessionKey:
						return ErrInfo.GetErrInfo(users.GetCommonCode(user, 1), "100");
					default:
						return ErrInfo.GetErrInfo("参数错误", "201");
				}
			}
			catch (Exception ex)
			{
				return ErrInfo.GetErrInfo(ex.Message, "200");
			}
		}

		/// <summary>
		/// 单发：每个文件一份传真，存入文件库后排队，应答这些传真的状态
		/// </summary>
		private string SingleSend(XmlNode root, string appcode, string user)
		{
			XmlNodeList files = root.SelectNodes("FileInfo");
			string faxnum = Text(root, "FaxInfo/Fax_Num");
			if (faxnum == "" || files.Count == 0)
				return ErrInfo.GetErrInfo("参数错误", "201");
			com.welronia.bll.Fax_Send bll = new com.welronia.bll.Fax_Send();
			string batchno = Text(root, "FaxInfo/BatchNo");
			if (batchno == "")
				batchno = bll.GetCommonCode(user, 1);
			string serverip = "";
			int count = 0;
			bll.GetSingleSendServer(ref serverip, ref count);
			string ids = "";
			for (int i = 0; i < files.Count; i++)
			{
				com.welronia.Model.Fax_Send model = new com.welronia.Model.Fax_Send();
				model.USER_ID = user;
				model.USER_FILE = Text(files[i], "SrcName");
				model.FAX_FILE = StoreFile(files[i], batchno + "_" + i, "Send");
				model.FAX_NUM = faxnum;
				model.CALLER_NUM = Text(root, "FaxInfo/Caller_Num");
				model.SUBMIT_TIME = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss");
				model.SEND_TIME = Text(root, "FaxInfo/Send_Time");
				model.MULTI_SEND = Int(root, "FaxInfo/Multi_Send");
				model.FAX_PAGES = Int(root, "FaxInfo/Fax_Pages");
				model.PAGE_HEAD = Int(root, "FaxInfo/Page_Head");
				model.SENDER = Text(root, "FaxInfo/Sender");
				model.RECEIVER = Text(root, "FaxInfo/Receiver");
				model.RESEND_TIMES = Int(root, "FaxInfo/Resend_Times");
				model.RESEND_DELAY = Int(root, "FaxInfo/Resend_Delay");
				model.addflag = Int(root, "FaxInfo/AddFlag");
				model.APPROVAL = Text(root, "FaxInfo/APPROVAL");
				model.SENDSERVERNAME = serverip;
				model.BatchNo = batchno;
				model.AppCode = appcode;
				model.OrderID = i;
				int id = bll.Add(model);
				if (id <= 0)
					return ErrInfo.GetErrInfo("传真提交失败", "200");
				ids = ids + (ids == "" ? "" : ",") + id;
			}
			return FaxStatus(bll.Get_Fax99Clinet_FaxInfo(user, batchno, ids));
		}

		/// <summary>
		/// 群发：通讯列表(TXLInfo)、文件、模板，再按批次号生成每个号码的传真，应答它们的状态；
		/// 发送服务器同单发，每个号码一份文件(通讯列表编号_文件名)，发送服务器按文件名回报各自的状态
		/// </summary>
		private string MultiSend(XmlNode root, string appcode, string agent, string user, string pw)
		{
			XmlNodeList files = root.SelectNodes("FileInfo");
			XmlNodeList txl = root.SelectNodes("TXLInfo");
			if (files.Count == 0 || txl.Count == 0)
				return ErrInfo.GetErrInfo("参数错误", "201");
			com.welronia.bll.Fax_MultiSend bll = new com.welronia.bll.Fax_MultiSend();
			com.welronia.Model.Fax_MultiSend_AddXls xls = new com.welronia.Model.Fax_MultiSend_AddXls();
			xls.USER_ID = user;
			xls.IsAuto = 1;
			xls.Code = bll.GetCommonCode(user, 5);
			xls.XLS_NAME = xls.Code;
			xls.Title = Text(root, "FaxInfo/AddrBookTitle");
			xls.ADDR_AMOUNT = txl.Count;
			int addrid = bll.AddMainInfo(xls);
			foreach (XmlNode t in txl)
			{
				com.welronia.Model.Fax_MultiSend_AddressList item = new com.welronia.Model.Fax_MultiSend_AddressList();
				item.Code = xls.Code;
				item.ID = addrid;
				item.User_ID = user;
				item.CONTACTOR = Text(t, "Receiver");
				item.COMPANY = Text(t, "ToCompany");
				item.FAX_NUMBER = Text(t, "Fax_Num");
				item.OrderID = Int(t, "OrderID");
				StoreFile(files[0], bll.AddDetailInfo(item) + "_" + xls.Code, "Send");
			}
			com.welronia.Model.Fax_MultiSend_FaxTemplate model = new com.welronia.Model.Fax_MultiSend_FaxTemplate();
			model.USER_ID = user;
			model.USER_FILE = Text(files[0], "SrcName");
			model.FAX_FILE = StoreFile(files[0], xls.Code, "Send");
			model.RECEIVER = Text(root, "FaxInfo/Sender");
			model.RESEND_TIMES = Int(root, "FaxInfo/Resend_Times");
			model.RESEND_DELAY = Int(root, "FaxInfo/Resend_Delay");
			model.APPROVAL = Text(root, "FaxInfo/APPROVAL");
			model.PAGE_HEAD = Int(root, "FaxInfo/Page_Head");
			model.addflag = Int(root, "FaxInfo/AddFlag");
			model.AddrID = addrid;
			model.AppCode = appcode;
			model.SEND_TIME = Text(root, "FaxInfo/Send_Time");
			string serverip = "";
			int count = 0;
			new com.welronia.bll.Fax_Send().GetSingleSendServer(ref serverip, ref count);
			model.SENDSERVERNAME = serverip;
			model.BatchNo = bll.AddTemplate(model);
			if (model.BatchNo == "")
				return ErrInfo.GetErrInfo("传真提交失败", "200");
			new com.welronia.SQLServerDAL.Fax_MultiSend_FaxTemplate().BatchAdd(model);
			string errcode = "224";
			DataSet ds = new com.welronia.bll.Fax_Send().GetMultiFaxInfo(agent, pw, user, model.BatchNo, "", 2, ref errcode);
			if (ds == null)
				return ErrInfo.GetErrInfo("查询数据无记录", errcode);
			return FaxStatus(ds);
		}

		/// <summary>
		/// 传真状态应答：每行一个 FaxInfo
		/// </summary>
		private string FaxStatus(DataSet ds)
		{
			sendfax obj = new sendfax();
			if (ds != null && ds.Tables.Count > 0)
			{
				foreach (DataRow row in ds.Tables[0].Rows)
				{
					StatusInfo o = new StatusInfo();
					o.ID = row["ID"].ToString();
					o.BatchNo = row["BatchNo"].ToString();
					o.OrderID = row["OrderID"].ToString();
					o.Seconds = row["SECONDS"].ToString();
					o.Used_Value = row["USED_VALUE"].ToString();
					o.Send_Status = row["SEND_STATUS"].ToString();
					o.Failed_Reason = row["FAILED_REASON"].ToString();
					o.Send_Pages = row["SENT_PAGES"].ToString();
					if (row.Table.Columns.Contains("MULTI_SEND"))
						o.Multi_Send = row["MULTI_SEND"].ToString();
					obj.SetStsItem(o);
				}
			}
			return new RenlaTor().Get_Fax99Clinet_FaxInfo(obj);
		}

		private string RecvList(XmlNode root, string user)
		{
			int flag = Int(root, "FaxInfo/Flag");
			DataSet ds = new com.welronia.bll.Fax_Send().Get_Fax99Clinet_RecvFaxList(user, Text(root, "FaxInfo/SDate"), Text(root, "FaxInfo/EDate"), flag == 0 ? 1 : flag);
			sendfax obj = new sendfax();
			foreach (DataRow row in ds.Tables[0].Rows)
			{
				StatusInfo o = new StatusInfo();
				o.ID = row["ID"].ToString();
				obj.SetStsItem(o);
			}
			return new RenlaTor().Get_Fax99Clinet_RecvFaxList(obj);
		}

		private string RecvItem(XmlNode root, string user)
		{
			DataSet ds = new com.welronia.bll.Fax_Send().Get_Fax99Clinet_RecvFaxInfo(Int(root, "FaxInfo/ID"));
			if (ds.Tables[0].Rows.Count == 0 || ds.Tables[0].Rows[0]["USER_ID"].ToString() != user)
				return ErrInfo.GetErrInfo("查询数据无记录", "224");
			DataRow row = ds.Tables[0].Rows[0];
			RecvInfo o = new RecvInfo();
			o.ID = row["ID"].ToString();
			o.Fax_File = row["FAX_FILE"].ToString();
			o.Line_Num = row["LINE_NUM"].ToString();
			o.Extension = row["EXTENSION"].ToString();
			o.Caller_ID = row["CALLER_ID"].ToString();
			o.Recv_Pages = row["RECV_PAGES"].ToString();
			o.Recv_Time = row["RECV_TIME"].ToString();
			return new RenlaTor().Get_Fax99Clinet_RecvFaxItem(o);
		}

		private string SavePersonalInfo(XmlNode root, string appcode, string user, com.welronia.bll.Sys_Users users)
		{
			com.welronia.Model.UserInfo model = new com.welronia.Model.UserInfo();
			model.User_ID = user;
			model.True_Name = Text(root, "UserConfig/UserNames");
			model.Sender = Text(root, "UserConfig/Sender");
			model.SenderCompany = Text(root, "UserConfig/SenderCompany");
			model.Tel_Num = Text(root, "UserConfig/Tel");
			model.MobileNum = Text(root, "UserConfig/MobileNum");
			model.Email = Text(root, "UserConfig/Email");
			model.City = Text(root, "UserConfig/City");
			model.PostCord = Text(root, "UserConfig/PostCord");
			model.Address = Text(root, "UserConfig/Address");
			model.Company = Text(root, "UserConfig/Company");
			model.UserCode1 = Text(root, "UserConfig/UserCode1");
			model.UserCode2 = Text(root, "UserConfig/UserCode2");
			users.Update_Config_Person(appcode, model);
			return Ok();
		}

		/// <summary>
		/// 把 FileInfo 里 Base64 的文件存到 FaxDir\yyyyMM\dd\(Send|Recv)\，返回存下的文件名
		/// </summary>
		private static string StoreFile(XmlNode file, string name, string box)
		{
			string ext = Path.GetExtension(Text(file, "SrcName").Replace('\\', '/'));
			string dir = FaxDir + DateTime.Now.ToString("yyyyMM") + @"\" + DateTime.Now.ToString("dd") + @"\" + box + @"\";
			Directory.CreateDirectory(dir.Replace('\\', Path.DirectorySeparatorChar));
			if (!com.welronia.file.FaxFile.WriteFile((dir + name + ext).Replace('\\', Path.DirectorySeparatorChar), Text(file, "FileContent"), Int(file, "FileSize")))
				throw new IOException("文件保存失败");
			return name + ext;
		}

		private static string CreditError(int credit)
		{
			switch (credit)
			{
				case 2: return ErrInfo.GetErrInfo("账户已冻结", "213");
				case 3: return ErrInfo.GetErrInfo("余额不足", "214");
				case 4: return ErrInfo.GetErrInfo("欠费停机", "216");
				case 10: return ErrInfo.GetErrInfo("密码不正确", "210");
				default: return ErrInfo.GetErrInfo("账户不可用", "212");
			}
		}

		private static string Ok()
		{
			return ErrInfo.GetErrInfo(" ", "100");
		}

		private static string Text(XmlNode node, string path)
		{
			XmlNode n = node.SelectSingleNode(path);
			return n == null ? "" : n.InnerText.Trim();
		}

		private static int Int(XmlNode node, string path)
		{
			int v;
			int.TryParse(Text(node, path), out v);
			return v;
		}
	}
}
