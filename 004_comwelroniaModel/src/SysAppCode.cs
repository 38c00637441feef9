/*
 * Holds one application-code settings record in twenty-eight fields behind get/set properties that
 * only store and return values. Strings start empty and ints start at zero, and nothing checks
 * ranges or the relation between paired values.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// SysAppCode:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class SysAppCode
	{
		public SysAppCode()
		{}
		#region Model
		private string _appcode="";
		private string _appname="";
		/// <summary>
		/// ReturnRows, ReturnTimes and ReturnMinutes default to zero, so an unset instance reports
		/// zero for each.
		/// </summary>
		private int _returnrows;
		private int _returntimes;
		private int _returnminutes;
		/// <summary>
		/// BDate and Eddate are plain strings, so comparing them gives text order rather than date
		/// order unless the caller keeps a sortable format; no check puts BDate before Eddate.
		/// </summary>
		private string _bdate="";
		private string _eddate="";
		/// <summary>
		/// MaxVal and MinVal are independent ints, and setting MaxVal below MinVal is accepted.
		/// </summary>
		private int _maxval;
		private int _minval;
		/// <summary>
		/// FaxFlag1, FaxFlag2, SMSFlag1, SMSFlag2 and RecvFlag accept any int; no enum or range
		/// limits them.
		/// </summary>
		private int _faxflag1;
		private int _faxflag2;
		private int _smsflag1;
		private int _smsflag2;
		/// <summary>
		/// PlusVal and MinusVal are stored as given, and nothing here applies them to any other
		/// value.
		/// </summary>
		private int _plusval;
		private int _minusval;
		/// <summary>
		/// MainUrl and Url1 to Url3 are strings with no URL parsing, so an invalid or empty value
		/// is accepted.
		/// </summary>
		private string _mainurl="";
		private string _url1="";
		private string _url2="";
		private string _url3="";
		/// <summary>
		/// FaxPRI, SmsPRI, EmailPRI and RecvPRI are separate ints with no ordering rule among them.
		/// </summary>
		private int _faxpri;
		private int _smspri;
		private int _emailpri;
		private int _recvpri;
		private int _recvflag;
		private int _datasyncmodel;
		private int _credittype;
		private int _creditusertype;
		private int _sts;
		public string AppCode
		{
			set{ _appcode=value;}
			get{return _appcode;}
		}
		public string AppName
		{
			set{ _appname=value;}
			get{return _appname;}
		}
		public int ReturnRows
		{
			set{ _returnrows=value;}
			get{return _returnrows;}
		}
		public int ReturnTimes
		{
			set{ _returntimes=value;}
			get{return _returntimes;}
		}
		public int ReturnMinutes
		{
			set{ _returnminutes=value;}
			get{return _returnminutes;}
		}
		public string BDate
		{
			set{ _bdate=value;}
			get{return _bdate;}
		}
		public string Eddate
		{
			set{ _eddate=value;}
			get{return _eddate;}
		}
		public int MaxVal
		{
			set{ _maxval=value;}
			get{return _maxval;}
		}
		public int MinVal
		{
			set{ _minval=value;}
			get{return _minval;}
		}
		public int FaxFlag1
		{
			set{ _faxflag1=value;}
			get{return _faxflag1;}
		}
		public int FaxFlag2
		{
			set{ _faxflag2=value;}
			get{return _faxflag2;}
		}
		public int SMSFlag1
		{
			set{ _smsflag1=value;}
			get{return _smsflag1;}
		}
		public int SMSFlag2
		{
			set{ _smsflag2=value;}
			get{return _smsflag2;}
		}
		public int PlusVal
		{
			set{ _plusval=value;}
			get{return _plusval;}
		}
		public int MinusVal
		{
			set{ _minusval=value;}
			get{return _minusval;}
		}
		public string MainUrl
		{
			set{ _mainurl=value;}
			get{return _mainurl;}
		}
		public string Url1
		{
			set{ _url1=value;}
			get{return _url1;}
		}
		public string Url2
		{
			set{ _url2=value;}
			get{return _url2;}
		}
		public string Url3
		{
			set{ _url3=value;}
			get{return _url3;}
		}
		public int FaxPRI
		{
			set{ _faxpri=value;}
			get{return _faxpri;}
		}
		public int SmsPRI
		{
			set{ _smspri=value;}
			get{return _smspri;}
		}
		public int EmailPRI
		{
			set{ _emailpri=value;}
			get{return _emailpri;}
		}
		public int RecvPRI
		{
			set{ _recvpri=value;}
			get{return _recvpri;}
		}
		public int RecvFlag
		{
			set{ _recvflag=value;}
			get{return _recvflag;}
		}
		public int DataSyncModel
		{
			set{ _datasyncmodel=value;}
			get{return _datasyncmodel;}
		}
		public int CreditType
		{
			set{ _credittype=value;}
			get{return _credittype;}
		}
		public int CreditUserType
		{
			set{ _creditusertype=value;}
			get{return _creditusertype;}
		}
		public int Sts
		{
			set{ _sts=value;}
			get{return _sts;}
		}
		#endregion Model

	}
}
