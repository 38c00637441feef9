/*
 * Holds a user's account, balance, mailbox counts, fax settings and contact details as one mutable
 * object, with no serialization attribute. Every property is a direct get or set on its field.
 * Several fields start with fixed non-empty defaults, so a fresh instance already looks like a
 * filled-in user. Code that relies on null or empty values to spot an unloaded user will not find
 * them.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// ent_user.field define
	/// </summary>
	public class UserInfo
	{
		
		/// <summary>
		/// Because User_ID starts non-empty, checking it for null or empty cannot show whether the
		/// object was loaded.
		/// </summary>
		private string _user_id="demouser";
        private int _usertype;
		/// <summary>
		/// OpenDate and EndDate are strings holding date text, not DateTime. No parsing or ordering
		/// check happens here, and the defaults are returned as they are until assigned.
		/// </summary>
		private string _opendate="2005-6-27 0:00:00";
		private string _enddate="2010-7-1 0:00:00";
        /// <summary>
        /// Balance, Freeze and the two totals are independent ints, and none is computed from
        /// another. Example: Balance 100 and Freeze 30 are stored as 100 and 30, and no property
        /// returns 70.
        /// </summary>
        private int _balance;
        private int _freeze;
        private int _total_recharge_value;
		private int _total_used_value;
		/// <summary>
		/// AreaID, FaxNum and FaxNum_EX also start with fixed non-empty strings rather than empty
		/// ones.
		/// </summary>
		private string _areaid="010";

		/// <summary>
		/// These counts start at 0 and hold only what a caller last assigned. Nothing here recounts
		/// them.
		/// </summary>
		private int _todayfaxcount;
		private int _notviewrecvcount;
		/// <summary>
		/// These three fields lack the leading underscore used elsewhere. InBoxCount, OutBoxCount
		/// and SendingCount read and write them.
		/// </summary>
		private int inboxcount;
		private int outboxcount;
		private int sendingcount;
		private string _faxnum="55501234";
		private string _faxnum_ex="0001";
		/// <summary>
		/// Outbotkey and ResendTimes are plain ints starting at 0, and any value is accepted.
		/// </summary>
		private int _outbotkey;
		private string _outimg1="";
		private int _resendtimes;
		private string _local_csid="";
		private string _sender="";
		private string _sendercompany="";
		private string _true_name="";
		private string _tel_num="";
		private string _mobilenum="";
		private string _email="";
		/// <summary>
		/// Email_Need is an int, not a bool, so any value is stored, not just 0 and 1.
		/// </summary>
		private int _email_need;
		private string _city="";
		private string _address="";
		private string _postcord="";
		private string _company="";
		private string _usercode1="";
		private string _usercode2="";
		/// <summary>
		/// Msg_Value starts as a comma-separated list of five zeros. The class stores the string
		/// whole and never splits or checks it.
		/// </summary>
		private string _msg_value="0,0,0,0,0";
		/// <summary>
		/// Flag1 to Flag5 are plain ints starting at 0, each with a direct get and set and no
		/// meaning assigned here.
		/// </summary>
		private int _flag1;
		private int _flag2;
		private int _flag3;
		private int _flag4;
		private int _flag5;
		/// <summary>
		/// constructor
		/// </summary>
		public UserInfo()
		{
		}
		/// <summary>
		/// 用户唯一编码
		/// </summary>
		public string User_ID
		{
			set{ _user_id=value;}
			get{return _user_id;}
		}
		/// <summary>
		/// 用户类型
		/// </summary>
		public int UserType
		{
			set{ _usertype=value;}
			get{return _usertype;}
		}
		/// <summary>
		/// 用户余额
		/// </summary>
		public int Balance
		{
			set{ _balance=value;}
			get{return _balance;}
		}
		/// <summary>
		/// 冻结余额
		/// </summary>
		public int Freeze
		{
			set{ _freeze=value;}
			get{return _freeze;}
		}
		/// <summary>
		/// 统进信用额度
		/// </summary>
		public int Total_Recharge_Value
		{
			set{ _total_recharge_value=value;}
			get{return _total_recharge_value;}
		}
		/// <summary>
		/// this month total used value
		/// </summary>
		public int TOTAL_USED_VALUE
		{
			set{ _total_used_value=value;}
			get{return _total_used_value;}
		}
		/// <summary>
		/// 今日发送量
		/// </summary>
		public int TodayFaxCount
		{
			set{ _todayfaxcount=value;}
			get{return _todayfaxcount;}
		}
		public int NotViewRecvCount
		{
			set{ _notviewrecvcount=value;}
			get{return _notviewrecvcount;}
		}
		/// <summary>
		/// 入箱
		/// </summary>
		public int InBoxCount
		{
			set{ inboxcount=value;}
			get{return inboxcount;}
		}
		/// <summary>
		/// 失败箱
		/// </summary>
		public int OutBoxCount
		{
			set{ outboxcount=value;}
			get{return outboxcount;}
		}
		/// <summary>
		/// 发送箱
		/// </summary>
		public int SendingCount
		{
			set{ sendingcount=value;}
			get{return sendingcount;}
		}
		/// <summary>
		/// 开始日期
		/// </summary>
		public string OpenDate
		{
			set{ _opendate=value;}
			get{return _opendate;}
		}
		/// <summary>
		/// 终止日期
		/// </summary>
		public string EndDate
		{
			set{ _enddate=value;}
			get{return _enddate;}
		}
		/// <summary>
		/// 区号
		/// </summary>
		public string AreaID
		{
			set{ _areaid=value;}
			get{return _areaid;}
		}
		/// <summary>
		/// 分配的传真号
		/// </summary>
		public string FaxNum
		{
			set{ _faxnum=value;}
			get{return _faxnum;}
		}
		public string FaxNum_EX
		{
			set{ _faxnum_ex=value;}
			get{return _faxnum_ex;}
		}
		public int Outbotkey
		{
			set{ _outbotkey=value;}
			get{return _outbotkey;}
		}
		/// <summary>
		/// 系统水印
		/// </summary>
		public string OutImg1
		{
			set{ _outimg1=value;}
			get{return _outimg1;}
		}
		public int ResendTimes
		{
			set{ _resendtimes=value;}
			get{return _resendtimes;}
		}
		/// <summary>
		/// 本端ID
		/// </summary>
		public string Local_CSID
		{
			set{ _local_csid=value;}
			get{return _local_csid;}
		}
		/// <summary>
		/// 传真发送人
		/// </summary>
		public string Sender
		{
			set{ _sender=value;}
			get{return _sender;}
		}
		/// <summary>
		/// 传真发送公司
		/// </summary>
		public string SenderCompany
		{
			set{ _sendercompany=value;}
			get{return _sendercompany;}
		}
		/// <summary>
		/// 真实姓名
		/// </summary>
		public string True_Name
		{
			set{ _true_name=value;}
			get{return _true_name;}
		}
		/// <summary>
		/// 电话
		/// </summary>
		public string Tel_Num
		{
			set{ _tel_num=value;}
			get{return _tel_num;}
		}
		/// <summary>
		/// 手机号码
		/// </summary>
		public string MobileNum
		{
			set{ _mobilenum=value;}
			get{return _mobilenum;}
		}
		/// <summary>
		/// 邮箱
		/// </summary>
		public string Email
		{
			set{ _email=value;}
			get{return _email;}
		}
		/// <summary>
		/// 接受邮箱
		/// </summary>
		public int Email_Need
		{
			set{ _email_need=value;}
			get{return _email_need;}
		}
		/// <summary>
		/// 城市
		/// </summary>
		public string City
		{
			set{ _city=value;}
			get{return _city;}
		}
		/// <summary>
		/// 地址
		/// </summary>
		public string Address
		{
			set{ _address=value;}
			get{return _address;}
		}
		/// <summary>
		/// 邮编
		/// </summary>
		public string PostCord
		{
			set{ _postcord=value;}
			get{return _postcord;}
		}
		/// <summary>
		/// 传真发送公司
		/// </summary>
		public string Company
		{
			set{ _company=value;}
			get{return _company;}
		}
		/// <summary>
		/// 用户自定义编码1
		/// </summary>
		public string UserCode1
		{
			set{ _usercode1=value;}
			get{return _usercode1;}
		}
		/// <summary>
		/// 用户自定义编码2
		/// </summary>
		public string UserCode2
		{
			set{ _usercode2=value;}
			get{return _usercode2;}
		}
		/// <summary>
		/// 类型|公司|部门|员工
		/// </summary>
		public string Msg_Value
		{
			set{ _msg_value=value;}
			get{return _msg_value;}
		}
		public int Flag1
		{
			set{ _flag1=value;}
			get{return _flag1;}
		}
		public int Flag2
		{
			set{ _flag2=value;}
			get{return _flag2;}
		}
		public int Flag3
		{
			set{ _flag3=value;}
			get{return _flag3;}
		}
		public int Flag4
		{
			set{ _flag4=value;}
			get{return _flag4;}
		}
		public int Flag5
		{
			set{ _flag5=value;}
			get{return _flag5;}
		}
	}
}
