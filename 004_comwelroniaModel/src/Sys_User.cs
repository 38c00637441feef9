/*
 * Holds one user account record in fifty-eight fields behind get/set properties that only store
 * and return values, with no validation, events or derived values. Most strings start empty and
 * most ints start at zero, but a few fields have non-zero or fixed defaults, so a new instance is
 * not all zeros. BALANCE, FREEZE and the TOTAL_ ints are independent of each other, and no code
 * here keeps them consistent.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// Sys_User:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class Sys_User
	{
		public Sys_User()
		{}
		#region Model
		/// <summary>
		/// These first fields lack the underscore prefix used elsewhere but are wrapped by
		/// properties in the same way; CouponSchemaNo, CouponNo, AgentID, AgentPWD and ParentID
		/// start empty.
		/// </summary>
		private string couponschemano="";
		private string couponno="";
		private string agentid="";
		private string agentpwd="";
		private string parentid="";
		/// <summary>
		/// amount starts at 1, so Amount reports 1 on a new instance, not 0.
		/// </summary>
		private int amount=1;
		private int _id;
		/// <summary>
		/// _user_id has no initializer, so USER_ID returns null until set, unlike the other
		/// strings, which start empty; a caller comparing it or calling methods on it must allow
		/// for null.
		/// </summary>
		private string _user_id;
		/// <summary>
		/// PASSWD and AgentPWD are returned exactly as stored; nothing here hashes or compares
		/// them.
		/// </summary>
		private string _passwd="";
		private int _user_type;
		private int _user_status;
		private string _true_name="";
		private string _areaid="";
		private string _line_num="";
		private string _extension="";
		private int _email_need;
		private string _email_addr="";
		private string _email_server="";
		private int _permission;
		/// <summary>
		/// RESEND_TIMES and RESEND_DELAY are plain ints that default to zero, and nothing in this
		/// class acts on them.
		/// </summary>
		private int _resend_times;
		private int _resend_delay;
		/// <summary>
		/// OPEN_DATE and TERM_DATE both start as the same fixed date literal rather than the
		/// current time, and because they are strings, no check keeps TERM_DATE after OPEN_DATE.
		/// </summary>
		private string _open_date="2007-1-1";
		private string _term_date="2007-1-1";
		private int _sms_need;
		private string _msg_value="";
		private string _mobile_num="";
		private string _local_csid="";
		private string _sender="";
		private string _sendercompany="";
		private int _page_lines;
		private string _send_voice="";
		private string _recv_voice="";
		/// <summary>
		/// The recharge, transfer and used totals, FREEZE and BALANCE are separate fields. Setting
		/// TOTAL_USED_VALUE, for example, leaves BALANCE unchanged, so callers must update each
		/// value themselves.
		/// </summary>
		private int _total_recharge_value=0;
		private int _total_transfer_value=0;
		private int _total_used_value=0;
		private int _freeze=0;
		private int _balance=0;
		private int _pay_type=0;
		private string _tel_num="";
		private string _user_addr="";
		private int _priority;
		/// <summary>
		/// ZUYONG and TOTAL_ZY are independent ints, and TOTAL_ZY is not summed from ZUYONG.
		/// </summary>
		private int _zuyong;
		private int _total_zy;
		/// <summary>
		/// PUID, UID and ID are three separate ints, and no code here links them.
		/// </summary>
		private int _puid;
		private int _uid;
		/// <summary>
		/// TEST_MARK is set to zero explicitly, which is the same as the int default.
		/// </summary>
		private int _test_mark=0;
		private string _c_code="";
		private string _uname="";
		private string _remark="";
		private string _guid="";
		/// <summary>
		/// total_recv_value and total_sms_value use lower-case property names, and C# is
		/// case-sensitive, so callers must match that exact spelling.
		/// </summary>
		private int _total_recv_value=0;
		private int _total_sms_value=0;
		/// <summary>
		/// _month starts at 1, so Month reports 1 on a new instance.
		/// </summary>
		private int _month=1;
		private string _checkcode="";
		private string _appcode="";
		private string _crman="";
		/// <summary>
		/// _commence starts at 2 and _num_type at 0, so Commence reads 2 and Num_Type reads 0
		/// unless they are set.
		/// </summary>
		private int _commence=2;
		private int _num_type=0;
		public string CouponSchemaNo
		{
			set{ couponschemano=value;}
			get{return couponschemano;}
		}
		public string CouponNo
		{
			set{ couponno=value;}
			get{return couponno;}
		}
		public string AgentID
		{
			set{ agentid=value;}
			get{return agentid;}
		}
		public string AgentPWD
		{
			set{ agentpwd=value;}
			get{return agentpwd;}
		}
		public string ParentID
		{
			set{ parentid=value;}
			get{return parentid;}
		}
		public int Amount
		{
			set{ amount=value;}
			get{return amount;}
		}
		public int Month
		{
			set{ _month=value;}
			get{return _month;}
		}
		public int ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string USER_ID
		{
			set{ _user_id=value;}
			get{return _user_id;}
		}
		public string PASSWD
		{
			set{ _passwd=value;}
			get{return _passwd;}
		}
		public int USER_TYPE
		{
			set{ _user_type=value;}
			get{return _user_type;}
		}
		public int USER_STATUS
		{
			set{ _user_status=value;}
			get{return _user_status;}
		}
		public string true_name
		{
			set{ _true_name=value;}
			get{return _true_name;}
		}
		public string AREAID
		{
			set{ _areaid=value;}
			get{return _areaid;}
		}
		public string LINE_NUM
		{
			set{ _line_num=value;}
			get{return _line_num;}
		}
		public string EXTENSION
		{
			set{ _extension=value;}
			get{return _extension;}
		}
		public int EMAIL_NEED
		{
			set{ _email_need=value;}
			get{return _email_need;}
		}
		public string EMAIL_ADDR
		{
			set{ _email_addr=value;}
			get{return _email_addr;}
		}
		public string EMAIL_SERVER
		{
			set{ _email_server=value;}
			get{return _email_server;}
		}
		public int PERMISSION
		{
			set{ _permission=value;}
			get{return _permission;}
		}
		public int RESEND_TIMES
		{
			set{ _resend_times=value;}
			get{return _resend_times;}
		}
		public int RESEND_DELAY
		{
			set{ _resend_delay=value;}
			get{return _resend_delay;}
		}
		public string OPEN_DATE
		{
			set{ _open_date=value;}
			get{return _open_date;}
		}
		public string TERM_DATE
		{
			set{ _term_date=value;}
			get{return _term_date;}
		}
		public int SMS_NEED
		{
			set{ _sms_need=value;}
			get{return _sms_need;}
		}
		public string MSG_VALUE
		{
			set{ _msg_value=value;}
			get{return _msg_value;}
		}
		public string MOBILE_NUM
		{
			set{ _mobile_num=value;}
			get{return _mobile_num;}
		}
		public string LOCAL_CSID
		{
			set{ _local_csid=value;}
			get{return _local_csid;}
		}
		public string SENDER
		{
			set{ _sender=value;}
			get{return _sender;}
		}
		public string SenderCompany
		{
			set{ _sendercompany=value;}
			get{return _sendercompany;}
		}
		public int PAGE_LINES
		{
			set{ _page_lines=value;}
			get{return _page_lines;}
		}
		public string SEND_VOICE
		{
			set{ _send_voice=value;}
			get{return _send_voice;}
		}
		public string RECV_VOICE
		{
			set{ _recv_voice=value;}
			get{return _recv_voice;}
		}
		public int TOTAL_RECHARGE_VALUE
		{
			set{ _total_recharge_value=value;}
			get{return _total_recharge_value;}
		}
		public int TOTAL_TRANSFER_VALUE
		{
			set{ _total_transfer_value=value;}
			get{return _total_transfer_value;}
		}
		public int TOTAL_USED_VALUE
		{
			set{ _total_used_value=value;}
			get{return _total_used_value;}
		}
		public int FREEZE
		{
			set{ _freeze=value;}
			get{return _freeze;}
		}
		public int BALANCE
		{
			set{ _balance=value;}
			get{return _balance;}
		}
		public int PAY_TYPE
		{
			set{ _pay_type=value;}
			get{return _pay_type;}
		}
		public string tel_num
		{
			set{ _tel_num=value;}
			get{return _tel_num;}
		}
		public string USER_ADDR
		{
			set{ _user_addr=value;}
			get{return _user_addr;}
		}
		public int PRIORITY
		{
			set{ _priority=value;}
			get{return _priority;}
		}
		public int ZUYONG
		{
			set{ _zuyong=value;}
			get{return _zuyong;}
		}
		public int TOTAL_ZY
		{
			set{ _total_zy=value;}
			get{return _total_zy;}
		}
		public int PUID
		{
			set{ _puid=value;}
			get{return _puid;}
		}
		public int UID
		{
			set{ _uid=value;}
			get{return _uid;}
		}
		public int TEST_MARK
		{
			set{ _test_mark=value;}
			get{return _test_mark;}
		}
		public string C_CODE
		{
			set{ _c_code=value;}
			get{return _c_code;}
		}
		public string UNAME
		{
			set{ _uname=value;}
			get{return _uname;}
		}
		public string REMARK
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string GUID
		{
			set{ _guid=value;}
			get{return _guid;}
		}
		public int total_recv_value
		{
			set{ _total_recv_value=value;}
			get{return _total_recv_value;}
		}
		public int total_sms_value
		{
			set{ _total_sms_value=value;}
			get{return _total_sms_value;}
		}
		public string CheckCode
		{
			set{ _checkcode=value;}
			get{return _checkcode;}
		}
		public string AppCode
		{
			set{ _appcode=value;}
			get{return _appcode;}
		}
		public string CrMan
		{
			set{ _crman=value;}
			get{return _crman;}
		}
		public int Commence
		{
			set{ _commence=value;}
			get{return _commence;}
		}
		public int Num_Type
		{
			set{ _num_type=value;}
			get{return _num_type;}
		}
		#endregion Model

	}
}
