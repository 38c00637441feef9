/*
 * Holds one registration record in thirty-one fields behind get/set properties that simply store
 * and return values, with no validation or side effects. Every string starts empty rather than
 * null, and every int starts at zero except User_Type, which starts at one. Values such as regdate
 * and deldate are held as text, so their format is whatever the caller writes.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// Reg_User:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class Reg_User
	{
		public Reg_User()
		{}
		#region Model
		private int _id;
		private string _username="";
		private string _tel="";
		private string _mobilenum="";
		private string _email="";
		private string _address="";
		private string _postcord="";
		private string _company="";
		private string _city="";
		/// <summary>
		/// password is held and returned exactly as given; nothing here transforms or compares it.
		/// </summary>
		private string _password="";
		private string _ask="";
		private string _answer="";
		private string _regdate="";
		/// <summary>
		/// User_Type starts at 1, so an instance created without setting it reports 1, not 0.
		/// </summary>
		private int _user_type=1;
		/// <summary>
		/// usernames, UNAME and username are three separate fields, and setting one leaves the
		/// others unchanged.
		/// </summary>
		private string _usernames="";
		private string _areaid="";
		private string _line_num="";
		private string _c_code="";
		private string _descr="";
		/// <summary>
		/// user_status and COMMENCE default to zero, unlike User_Type.
		/// </summary>
		private int _user_status;
		private string _checkcode="";
		private string _uname="";
		private int _commence;
		private string _ipaddress="";
		/// <summary>
		/// deltype, delreason, deldate and delmemo are only stored values; setting them changes no
		/// other field, and deldate stays empty until set.
		/// </summary>
		private int _deltype;
		private int _delreason;
		private string _deldate="";
		private string _delmemo="";
		/// <summary>
		/// UserCode1, UserCode2 and AppCode are independent strings with no format or length check.
		/// </summary>
		private string _usercode1="";
		private string _usercode2="";
		private string _appcode="";
		public int id
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string username
		{
			set{ _username=value;}
			get{return _username;}
		}
		public string tel
		{
			set{ _tel=value;}
			get{return _tel;}
		}
		public string mobilenum
		{
			set{ _mobilenum=value;}
			get{return _mobilenum;}
		}
		public string email
		{
			set{ _email=value;}
			get{return _email;}
		}
		public string address
		{
			set{ _address=value;}
			get{return _address;}
		}
		public string postcord
		{
			set{ _postcord=value;}
			get{return _postcord;}
		}
		public string company
		{
			set{ _company=value;}
			get{return _company;}
		}
		public string city
		{
			set{ _city=value;}
			get{return _city;}
		}
		public string password
		{
			set{ _password=value;}
			get{return _password;}
		}
		public string ask
		{
			set{ _ask=value;}
			get{return _ask;}
		}
		public string answer
		{
			set{ _answer=value;}
			get{return _answer;}
		}
		public string regdate
		{
			set{ _regdate=value;}
			get{return _regdate;}
		}
		public int User_Type
		{
			set{ _user_type=value;}
			get{return _user_type;}
		}
		public string usernames
		{
			set{ _usernames=value;}
			get{return _usernames;}
		}
		public string Areaid
		{
			set{ _areaid=value;}
			get{return _areaid;}
		}
		public string Line_Num
		{
			set{ _line_num=value;}
			get{return _line_num;}
		}
		public string c_code
		{
			set{ _c_code=value;}
			get{return _c_code;}
		}
		public string descr
		{
			set{ _descr=value;}
			get{return _descr;}
		}
		public int user_status
		{
			set{ _user_status=value;}
			get{return _user_status;}
		}
		public string CHECKCODE
		{
			set{ _checkcode=value;}
			get{return _checkcode;}
		}
		public string UNAME
		{
			set{ _uname=value;}
			get{return _uname;}
		}
		public int COMMENCE
		{
			set{ _commence=value;}
			get{return _commence;}
		}
		public string ipaddress
		{
			set{ _ipaddress=value;}
			get{return _ipaddress;}
		}
		public int deltype
		{
			set{ _deltype=value;}
			get{return _deltype;}
		}
		public int delreason
		{
			set{ _delreason=value;}
			get{return _delreason;}
		}
		public string deldate
		{
			set{ _deldate=value;}
			get{return _deldate;}
		}
		public string delmemo
		{
			set{ _delmemo=value;}
			get{return _delmemo;}
		}
		public string UserCode1
		{
			set{ _usercode1=value;}
			get{return _usercode1;}
		}
		public string UserCode2
		{
			set{ _usercode2=value;}
			get{return _usercode2;}
		}
		public string AppCode
		{
			set{ _appcode=value;}
			get{return _appcode;}
		}
		#endregion Model

	}
}
