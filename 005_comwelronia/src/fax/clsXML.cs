/*
 * Plain data holders with no logic beyond storing values and three indexed lists. sendfax carries
 * one task's scalar fields plus ordered lists of fax99file, txl and StatusInfo items; callers fill
 * them by appending and read them back by index against the matching count. RequestBase holds the
 * credential and action fields its subclasses share, and User_Pwd, User_Email, User_Sms, User_Info
 * and User_Msg each add the fields for one kind of request. StatusInfo and RecvInfo keep every
 * value as a string, so numeric text must be parsed by whoever reads them. No setter here
 * validates or converts its value.
 */
using System;
using System.Collections;
using System.Xml.Serialization;


namespace com.welronia.fax
{
	/// <summary>
	/// Scalar fields map one-to-one onto properties. Three private ArrayLists hold the attached
	/// files, address entries and status items, and they have no property, so they are reached only
	/// through the Get, Set and Count methods below.
	/// </summary>
	public class sendfax
	{	
		//成员字段
		private int _id;		//任务编号
		private int _send_id;		//发送序列号
		/// <summary>
		/// _user_id has no initializer, so USER_ID is null until set, while the other string fields
		/// start empty.
		/// </summary>
		private String _user_id;	//用户名
		private String _fax_file="";//邮件文件路径名
		private String _user_file="";//用户上传文件路径名
		private String _fax_num="";//接收号码
		private String _caller_num="";//主叫号码
		private int _send_status=0;// '送发状态(0-可以发送，1-发送中，2-发送已经完成，3-发送失败，4-发送取消)
		private int _failed_reason=0;// '送发失败原因
		private int _freeze=0;// '是否冻结，即不可发送
		private String _remote_csid="";// '对方发送系统节点
		private String _remote_file="";// '收方（对方）发送系统存储的邮件澶文件包
		/// <summary>
		/// Both times default to the local clock at construction, so an unset value looks like a
		/// real timestamp.
		/// </summary>
		private DateTime _submit_time=System.DateTime.Now;// '发送任务提交时间
		private DateTime _send_time=System.DateTime.Now;// '本发送节点发送时间
		private String _sender="";// '发送方名称
		private String _receiver="";// '接收方名称
		private String _from_company="";// '发送方单位名称
		private String _to_company="";// '接收方单位名称
		private int _resend_times=0;// '发送次数
		private int _resend_delay=0;
		private String _local_csid="";// '本地标识，即发送系统节点中起始结点
		private int _view_status=0;// '邮件显示状态（0-未看过，1-看过）
		private String _approval="";// '审批意见（发送方则为主管名称）
		private int _delete_mark=0;// '删除状态（发送方为-2,-1/0/1，1：发送方已删除，0：正常状态，-1：接收方已删除，-2：双方都已删除）
		/// <summary>
		/// This and the other int fields below without initializers start at 0.
		/// </summary>
		private int _fax_pages;// '文件的页数
		private int _sent_pages;// '已发送页数
		/// <summary>
		/// SECONDS and MINUTES are stored independently; neither is derived from the other here.
		/// </summary>
		private int _seconds;// '本次传输时长（秒）
		private int _minutes;// '本次传输时长（分钟）
		private int _rate;// '费率
		private int _used_value;// '本次传输计费值
		private int _istran;// '是否为中转任务
		private int _multi_send;// '海量发送用户编号
		private int _page_head;// '是否带页头
		private String _send_voice="";// '是否由语音服务器发送
		private int _send_remote;// 是否为对方发送系统
		private String _sendservername="";// 发送系统名称
		private String _mobile_num="";// 接收号码为手机号码
		private String _remark1="";// 保留字段
		private String _remark2="";// 备注
		private int _flag;// 内部标志
		private int _addflag;// 广告标志
		private int _orderid;// 排序标志
		private String _dokey="";// 任务标志
		private String _batchno="";// 批次号
		private String _appcode="";// 应用代码
		private String _toservername="";
		private String _addrbooktitle="";// 地址本标题
		/// <summary>
		/// Defaults to the text "1000" rather than empty, and downfile returns it unchanged.
		/// </summary>
		private String _downfile="1000";//下载文件
		/// <summary>
		/// idlist, sdate and edate are plain strings with no parsing; date text is stored exactly
		/// as given.
		/// </summary>
		string idlist="";
		string sdate="";
		string edate="";
		private string _actioncode="";
		/// <summary>
		/// Key and Agent default to a single space, not empty, so an unset value is still non-empty
		/// text; RequestBase differs by starting Agent empty.
		/// </summary>
		private string _key=" ";
		private string _agent=" ";
		private string _password="";

		/// <summary>
		/// Root defaults to DataInfo, the same root name ErrInfo.GetErrInfo writes.
		/// </summary>
		private string _root="DataInfo";

		//文件
		private ArrayList _files=new ArrayList();
		/// <summary>
		/// Holds txl entries appended by SetTXLItem; GetTXLCount gives its size.
		/// </summary>
		private ArrayList _addressEntries=new ArrayList();
		/// <summary>
		/// Holds StatusInfo items, read back by position through GetStsItem.
		/// </summary>
		private ArrayList _statuses=new ArrayList();//记录状态

		//成员属性
		public string downfile
		{
			get {return _downfile;}
			set {_downfile=value;}
		}
		public string IDList
		{
			get {return idlist;}
			set {idlist=value;}
		}
		public string SDate
		{
			get {return sdate;}
			set {sdate=value;}
		}
		public string EDate
		{
			get {return edate;}
			set {edate=value;}
		}
		public string ActionCode
		{
			get {return _actioncode;}
			set {_actioncode=value;}
		}
		public string Key
		{
			get {return _key;}
			set {_key=value;}
		}
		public string Agent
		{
			get {return _agent;}
			set {_agent=value;}
		}
		public string PassWord
		{
			get {return _password;}
			set {_password=value;}
		}
		public string Root
		{
			get {return _root;}
			set {_root=value;}
		}
		//任务编号
		public System.Int32 ID
		{
			get {return _id;}
			set {_id=value;}
		}
		//发送序列号
		public System.Int32 SEND_ID
		{
			get {return _send_id;}
			set {_send_id=value;}
		}
		//用户名
		public System.String USER_ID
		{
			get {return _user_id;}
			set {_user_id=value;}
		}
		//邮件文件路径名
		public System.String FAX_FILE
		{
			get {return _fax_file;}
			set {_fax_file=value;}
		}
		//用户上传文件路径名
		public System.String USER_FILE
		{
			get {return _user_file;}
			set {_user_file=value;}
		}
		//接收号码
		public System.String FAX_NUM
		{
			get {return _fax_num;}
			set {_fax_num=value;}
		}
		//主叫号码
		public System.String CALLER_NUM
		{
			get {return _caller_num;}
			set {_caller_num=value;}
		}
		//'送发状态(0-可以发送，1-发送中，2-发送已经完成，3-发送失败，4-发送取消)
		public System.Int32 SEND_STATUS
		{
			// Any int is accepted; the 0 to 4 meanings listed on the field are not enforced here.
			get {return _send_status;}
			set {_send_status=value;}
		}
		//'送发失败原因
		public System.Int32 FAILED_REASON
		{
			get {return _failed_reason;}
			set {_failed_reason=value;}
		}
		//'是否冻结，即不可发送
		public System.Int32 FREEZE
		{
			get {return _freeze;}
			set {_freeze=value;}
		}
		//'对方发送系统节点
		public System.String REMOTE_CSID
		{
			get {return _remote_csid;}
			set {_remote_csid=value;}
		}
		//'收方（对方）发送系统存储的邮件澶文件包
		public System.String REMOTE_FILE
		{
			get {return _remote_file;}
			set {_remote_file=value;}
		}
		//'发送任务提交时间
		public DateTime SUBMIT_TIME
		{
			get {return _submit_time;}
			set {_submit_time=value;}
		}
		//'本发送节点发送时间
		public DateTime SEND_TIME
		{
			get {return _send_time;}
			set {_send_time=value;}
		}
		//'发送方名称
		public System.String SENDER
		{
			get {return _sender;}
			set {_sender=value;}
		}
		//'接收方名称
		public System.String RECEIVER
		{
			get {return _receiver;}
			set {_receiver=value;}
		}
		//'发送方单位名称
		public System.String FROM_COMPANY
		{
			get {return _from_company;}
			set {_from_company=value;}
		}
		//'接收方单位名称
		public System.String TO_COMPANY
		{
			get {return _to_company;}
			set {_to_company=value;}
		}
		//'发送次数
		public System.Int32 RESEND_TIMES
		{
			get {return _resend_times;}
			set {_resend_times=value;}
		}
		public System.Int32 RESEND_DELAY
		{
			get {return _resend_delay;}
			set {_resend_delay=value;}
		}
		//'本地标识，即发送系统节点中起始结点
		public System.String LOCAL_CSID
		{
			get {return _local_csid;}
			set {_local_csid=value;}
		}
		//'邮件显示状态（0-未看过，1-看过）
		public System.Int32 VIEW_STATUS
		{
			get {return _view_status;}
			set {_view_status=value;}
		}
		//'审批意见（发送方则为主管名称）
		public System.String APPROVAL
		{
			get {return _approval;}
			set {_approval=value;}
		}
		//'删除状态（发送方为-2,-1/0/1，1：发送方已删除，0：正常状态，
		public System.Int32 DELETE_MARK
		{
			// The -2 to 1 meanings come from the field comment; nothing here rejects other values.
			get {return _delete_mark;}
			set {_delete_mark=value;}
		}
		//'文件的页数
		public System.Int32 FAX_PAGES
		{
			get {return _fax_pages;}
			set {_fax_pages=value;}
		}
		//'已发送页数
		public System.Int32 SENT_PAGES
		{
			get {return _sent_pages;}
			set {_sent_pages=value;}
		}
		//'本次传输时长（秒）
		public System.Int32 SECONDS
		{
			get {return _seconds;}
			set {_seconds=value;}
		}
		//'本次传输时长（分钟）
		public System.Int32 MINUTES
		{
			get {return _minutes;}
			set {_minutes=value;}
		}
		//'费率
		public System.Int32 RATE
		{
			get {return _rate;}
			set {_rate=value;}
		}
		//'本次传输计费值
		public System.Int32 USED_VALUE
		{
			get {return _used_value;}
			set {_used_value=value;}
		}
		//'地址本标题
		public System.String AddrBookTitle
		{
			get {return _addrbooktitle;}
			set {_addrbooktitle=value;}
		}
		//'是否为中转任务
		public System.Int32 IsTran
		{
			get {return _istran;}
			set {_istran=value;}
		}
		//'海量发送用户编号
		public System.Int32 MULTI_SEND
		{
			get {return _multi_send;}
			set {_multi_send=value;}
		}
		//'是否带页头
		public System.Int32 PAGE_HEAD
		{
			get {return _page_head;}
			set {_page_head=value;}
		}
		//'是否由语音服务器发送
		public System.String SEND_VOICE
		{
			get {return _send_voice;}
			set {_send_voice=value;}
		}
		//是否为对方发送系统
		public System.Int32 SEND_REMOTE
		{
			get {return _send_remote;}
			set {_send_remote=value;}
		}
		//发送系统名称
		public System.String SENDSERVERNAME
		{
			get {return _sendservername;}
			set {_sendservername=value;}
		}
		public System.String ToServerName
		{
			get {return _toservername;}
			set {_toservername=value;}
		}
		//接收号码为手机号码
		public System.String MOBILE_NUM
		{
			get {return _mobile_num;}
			set {_mobile_num=value;}
		}
		//保留字段
		public System.String REMARK1
		{
			get {return _remark1;}
			set {_remark1=value;}
		}
		//备注
		public System.String REMARK2
		{
			get {return _remark2;}
			set {_remark2=value;}
		}
		//内部标志
		public System.Int32 FLAG
		{
			get {return _flag;}
			set {_flag=value;}
		}
		//广告标志
		public System.Int32 addflag
		{
			get {return _addflag;}
			set {_addflag=value;}
		}
		//任务标志
		public System.String DoKey
		{
			get {return _dokey;}
			set {_dokey=value;}
		}
		//排序标志
		public System.Int32 OrderID
		{
			get {return _orderid;}
			set {_orderid=value;}
		}
		public System.String BatchNo
		{
			get {return _batchno;}
			set {_batchno=value;}
		}
		public System.String AppCode
		{
			get {return _appcode;}
			set {_appcode=value;}
		}
		
		/// <summary>
		/// Returns null both for an index outside 0 to GetFileCount()-1 and for an element that is
		/// not a fax99file, because the range error and the cast error land in one catch. A stored
		/// null also comes back as null, so callers cannot tell these cases apart.
		/// </summary>
		public fax99file GetFileItem(int index) 
		{
			try 
			{
				return (fax99file)_files[index];
			}
			catch 
			{
				return null;
			}
		}
		
		/// <summary>
		/// Appends rather than replacing: adding the same item twice stores it twice, and null is
		/// accepted.
		/// </summary>
		public void SetFileItem(fax99file Item) 
		{
			_files.Add(Item);
		}

		/// <summary>
		/// Read every item back by looping GetFileItem from 0 to this count minus 1; for example,
		/// after two SetFileItem calls the count is 2 and only indexes 0 and 1 are valid.
		/// </summary>
		public int GetFileCount() 
		{
			return _files.Count;
		}

		/// <summary>
		/// Same rules as GetFileItem: an out-of-range index or a non-txl element gives null.
		/// </summary>
		public txl GetTXLItem(int index) 
		{
			try 
			{
				return (txl)_addressEntries[index];
			}
			catch 
			{
				return null;
			}
		}
		
		/// <summary>
		/// Appends to the address list, so list order matches call order.
		/// </summary>
		public void SetTXLItem(txl Item) 
		{
			_addressEntries.Add(Item);
		}

		public int GetTXLCount() 
		{
			// Grows by one per SetTXLItem call; nothing here removes entries.
			return _addressEntries.Count;
		}

		/// <summary>
		/// Same null-on-failure rule as GetFileItem, applied to StatusInfo items.
		/// </summary>
		public StatusInfo GetStsItem(int index) 
		{
			try 
			{
				return (StatusInfo)_statuses[index];
			}
			catch 
			{
				return null;
			}
		}
		
		/// <summary>
		/// Appends without checking for items already stored with the same ID.
		/// </summary>
		public void SetStsItem(StatusInfo Item) 
		{
			_statuses.Add(Item);
		}

		public int GetStsCount() 
		{
			// Grows by one per SetStsItem call; nothing here removes entries.
			return _statuses.Count;
		}
	}
	
	/// <summary>
	/// FileSize and FileContent have the shapes FaxFile.GetFile returns and FaxFile.WriteFile
	/// takes: the raw byte count and a Base64 string. WriteFile writes only FileSize bytes of the
	/// decoded content, so the two values must be set together.
	/// </summary>
	public class fax99file
	{	
		//成员字段
		private int filesize;
		private string srcname="";
		private string objname="";
		private string filecontent="";

		//成员属性
		public System.Int32 FileSize
		{
			get {return filesize;}
			set {filesize=value;}
		}

		public System.String ScrName
		{
			get {return srcname;}
			set {srcname=value;}
		}

		public System.String ObjName
		{
			get {return objname;}
			set {objname=value;}
		}

		public System.String FileContent
		{
			get {return filecontent;}
			set {filecontent=value;}
		}

	}

	/// <summary>
	/// OrderID here is an int, while StatusInfo.OrderID is a string defaulting to "0".
	/// </summary>
	public class txl
	{
		//成员字段
		private int orderid;
		private string fax_num="";
		private string receiver="";
		private string to_company="";

		//成员属性
		public System.Int32 OrderID
		{
			get {return orderid;}
			set {orderid=value;}
		}

		public System.String Fax_Num
		{
			get {return fax_num;}
			set {fax_num=value;}
		}

		public System.String Receiver
		{
			get {return receiver;}
			set {receiver=value;}
		}

		public System.String ToCompany
		{
			get {return to_company;}
			set {to_company=value;}
		}

	}

	/// <summary>
	/// Every value is kept as text. Numeric fields default to "0", and Submit_Time and NewFaxFile
	/// default to empty, so a reader must parse the numbers and must handle empty time text.
	/// </summary>
	public class StatusInfo
	{
		private string _id="0";
		private string _batchno="";
		private string _orderid="0";
		private string _minutes="0";
		private string _seconds="0";
		private string _used_value="0";
		/// <summary>
		/// Text form of the send status, defaulting to "0", whereas sendfax.SEND_STATUS is an int.
		/// </summary>
		private string _send_status="0";
		private string _failed_reason="0";
		private string _send_pages="0";
		private string _multi_Send="0";
		private string _Submit_Time="";
		private string _NewFaxFile="";

		public System.String ID
		{
			get {return _id;}
			set {_id=value;}
		}
		public System.String BatchNo
		{
			get {return _batchno;}
			set {_batchno=value;}
		}
		public System.String OrderID
		{
			get {return _orderid;}
			set {_orderid=value;}
		}
		public System.String Minutes
		{
			get {return _minutes;}
			set {_minutes=value;}
		}
		public System.String Seconds
		{
			get {return _seconds;}
			set {_seconds=value;}
		}
		public System.String Used_Value
		{
			get {return _used_value;}
			set {_used_value=value;}
		}
		public System.String Send_Status
		{
			get {return _send_status;}
			set {_send_status=value;}
		}
		public System.String Failed_Reason
		{
			get {return _failed_reason;}
			set {_failed_reason=value;}
		}
		public System.String Send_Pages
		{
			get {return _send_pages;}
			set {_send_pages=value;}
		}
		public System.String Multi_Send
		{
			get {return _multi_Send;}
			set {_multi_Send=value;}
		}
		public System.String Submit_Time
		{
			get {return _Submit_Time;}
			set {_Submit_Time=value;}
		}
		public System.String NewFaxFile
		{
			get {return _NewFaxFile;}
			set {_NewFaxFile=value;}
		}
	}

	/// <summary>
	/// All values are text. ID starts as "0", but Recv_Pages starts empty, unlike the "0" defaults
	/// in StatusInfo, so int.Parse of an unset page count throws.
	/// </summary>
	public class RecvInfo
	{
		private string _id="0";
		private string _Fax_File="";
		private string _Line_Num="";
		private string _Caller_ID="";
		private string _Recv_Pages="";
		private string _Recv_Time="";
		private string _Extension="";

		public System.String ID
		{
			get {return _id;}
			set {_id=value;}
		}
		public System.String Fax_File
		{
			get {return _Fax_File;}
			set {_Fax_File=value;}
		}
		public System.String Line_Num
		{
			get {return _Line_Num;}
			set {_Line_Num=value;}
		}
		public System.String Caller_ID
		{
			get {return _Caller_ID;}
			set {_Caller_ID=value;}
		}
		public System.String Recv_Pages
		{
			get {return _Recv_Pages;}
			set {_Recv_Pages=value;}
		}
		public System.String Recv_Time
		{
			get {return _Recv_Time;}
			set {_Recv_Time=value;}
		}
		public System.String Extension
		{
			get {return _Extension;}
			set {_Extension=value;}
		}
	}

	/// <summary>
	/// Holds the fields shared by every derived request; the subclasses add only their own fields
	/// and keep these defaults. Agent starts empty, Key starts as a single space, and Root starts
	/// as DataInfo.
	/// </summary>
	public class RequestBase
	{
		private string _appcode="";
		private string _agent="";
		private string _user_id="";
		private string _password="";
		private string _actioncode="";
		private string _root="DataInfo";
		private string _key=" ";

		public RequestBase()
		{

		}

		public System.String AppCode
		{
			get {return _appcode;}
			set {_appcode=value;}
		}
		public System.String Agent
		{
			get {return _agent;}
			set {_agent=value;}
		}
		public System.String User_ID
		{
			get {return _user_id;}
			set {_user_id=value;}
		}
		public System.String PassWord
		{
			get {return _password;}
			set {_password=value;}
		}
		public System.String ActionCode
		{
			get {return _actioncode;}
			set {_actioncode=value;}
		}
		public string Root
		{
			get {return _root;}
			set {_root=value;}
		}
		public string Key
		{
			get {return _key;}
			set {_key=value;}
		}
	}

	/// <summary>
	/// Adds only NewPwd, so one object carries both the inherited PassWord and the new value.
	/// </summary>
	public class User_Pwd:RequestBase
	{
        private string _newpwd="";
		
		
		public User_Pwd()
		{
		}

		public System.String NewPwd
		{
			get {return _newpwd;}
			set {_newpwd=value;}
		}
	}

	public class User_Email:RequestBase
	{
		private string _clsid="";
		private string _email="";
		
		public User_Email()
		{
		}

		public System.String ClsID
		{
			get {return _clsid;}
			set {_clsid=value;}
		}

		public System.String Email
		{
			get {return _email;}
			set {_email=value;}
		}
	}

	/// <summary>
	/// The five flags are text defaulting to "0", and Mobile starts empty.
	/// </summary>
	public class User_Sms:RequestBase
	{
		private string _flag1="0";
		private string _flag2="0";
		private string _flag3="0";
		private string _flag4="0";
		private string _flag5="0";
		private string _mobile="";
		
		
		
		public User_Sms()
		{
		}

		public System.String Flag1
		{
			get {return _flag1;}
			set {_flag1=value;}
		}

		public System.String Flag2
		{
			get {return _flag2;}
			set {_flag2=value;}
		}

		public System.String Flag3
		{
			get {return _flag3;}
			set {_flag3=value;}
		}

		public System.String Flag4
		{
			get {return _flag4;}
			set {_flag4=value;}
		}

		public System.String Flag5
		{
			get {return _flag5;}
			set {_flag5=value;}
		}

		public System.String Mobile
		{
			get {return _mobile;}
			set {_mobile=value;}
		}
	}

	/// <summary>
	/// All twelve added fields start as empty strings, never null.
	/// </summary>
	public class User_Info:RequestBase
	{
		private string _sender="";
		private string _sendercompany="";
		private string _usernames="";
		private string _tel="";
		private string _mobilenum="";
		private string _email="";
		private string _city="";
		private string _postcord="";
		private string _address="";
		private string _company="";
		private string _usercode1="";
		private string _usercode2="";
			

		public User_Info()
		{
		}
		public System.String Sender
		{
			get {return _sender;}
			set {_sender=value;}
		}
		public System.String SenderCompany
		{
			get {return _sendercompany;}
			set {_sendercompany=value;}
		}
		public System.String UserNames
		{
			get {return _usernames;}
			set {_usernames=value;}
		}
		public System.String Tel
		{
			get {return _tel;}
			set {_tel=value;}
		}
		public System.String MobileNum
		{
			get {return _mobilenum;}
			set {_mobilenum=value;}
		}
		public System.String Email
		{
			get {return _email;}
			set {_email=value;}
		}
		public System.String City
		{
			get {return _city;}
			set {_city=value;}
		}
		public System.String PostCord
		{
			get {return _postcord;}
			set {_postcord=value;}
		}
		public System.String Address
		{
			get {return _address;}
			set {_address=value;}
		}
		public System.String Company
		{
			get {return _company;}
			set {_company=value;}
		}
		public System.String UserCode1
		{
			get {return _usercode1;}
			set {_usercode1=value;}
		}
		public System.String UserCode2
		{
			get {return _usercode2;}
			set {_usercode2=value;}
		}
	}
	
	/// <summary>
	/// SmsType, Content and Count all default to "0"; Mobile is the only added field that starts
	/// empty.
	/// </summary>
	public class User_Msg:RequestBase
	{
		private string _smstype="0";
		private string _mobile="";
		private string _content="0";
		private string _count="0";
		
		
		public User_Msg()
		{
		}

		public System.String SmsType
		{
			get {return _smstype;}
			set {_smstype=value;}
		}
		public System.String Mobile
		{
			get {return _mobile;}
			set {_mobile=value;}
		}
		public System.String Content
		{
			get {return _content;}
			set {_content=value;}
		}
		public System.String Count
		{
			get {return _count;}
			set {_count=value;}
		}
	}
}
