/*
 * Holds one received-fax record as twenty-six fields, each exposed by a get/set property that just
 * stores or returns the value. Strings start empty, ints start at zero and the byte array starts
 * null, so callers reading FAX_IMAGE must handle null. RECV_TIME is kept as text, so no date
 * format is enforced here.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// Fax_Recv:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class Fax_Recv
	{
		public Fax_Recv()
		{}
		#region Model
		private int _id;
		private string _user_id="";
		private string _fax_file="";
		private string _recv_time="";
		private string _line_num="";
		private string _extension="";
		private int _recv_pages;
		private string _remote_csid="";
		private string _fax_describe="";
		/// <summary>
		/// The int fields take any value, and setting PRINT_NEED, EMAIL_NEED or SMS_NEED never
		/// changes the matching PRINT_MARK, EMAIL_MARK or SMS_MARK field.
		/// </summary>
		private int _view_mark;
		private int _print_need;
		private int _print_mark;
		private int _email_need;
		private int _email_mark;
		private int _sms_need;
		private int _sms_mark;
		private string _caller_id="";
		private int _folder_id;
		private int _view_status;
		private string _describe="";
		private int _delete_mark;
		private int _recv_mark;
		private string _server_ip="";
		/// <summary>
		/// The setter keeps the caller's array reference rather than a copy, so later changes to
		/// that array show through FAX_IMAGE.
		/// </summary>
		private byte[] _fax_image;
		private int _flag;
		private int _down_mark;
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
		public string FAX_FILE
		{
			set{ _fax_file=value;}
			get{return _fax_file;}
		}
		public string RECV_TIME
		{
			set{ _recv_time=value;}
			get{return _recv_time;}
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
		public int RECV_PAGES
		{
			set{ _recv_pages=value;}
			get{return _recv_pages;}
		}
		public string REMOTE_CSID
		{
			set{ _remote_csid=value;}
			get{return _remote_csid;}
		}
		public string FAX_DESCRIBE
		{
			set{ _fax_describe=value;}
			get{return _fax_describe;}
		}
		public int VIEW_MARK
		{
			set{ _view_mark=value;}
			get{return _view_mark;}
		}
		public int PRINT_NEED
		{
			set{ _print_need=value;}
			get{return _print_need;}
		}
		public int PRINT_MARK
		{
			set{ _print_mark=value;}
			get{return _print_mark;}
		}
		public int EMAIL_NEED
		{
			set{ _email_need=value;}
			get{return _email_need;}
		}
		public int EMAIL_MARK
		{
			set{ _email_mark=value;}
			get{return _email_mark;}
		}
		public int SMS_NEED
		{
			set{ _sms_need=value;}
			get{return _sms_need;}
		}
		public int SMS_MARK
		{
			set{ _sms_mark=value;}
			get{return _sms_mark;}
		}
		public string CALLER_ID
		{
			set{ _caller_id=value;}
			get{return _caller_id;}
		}
		public int FOLDER_ID
		{
			set{ _folder_id=value;}
			get{return _folder_id;}
		}
		public int VIEW_STATUS
		{
			set{ _view_status=value;}
			get{return _view_status;}
		}
		public string DESCRIBE
		{
			set{ _describe=value;}
			get{return _describe;}
		}
		/// <summary>
		/// DELETE_MARK, RECV_MARK and DOWN_MARK are plain ints that default to zero; changing them
		/// triggers nothing else in this class.
		/// </summary>
		public int DELETE_MARK
		{
			set{ _delete_mark=value;}
			get{return _delete_mark;}
		}
		public int RECV_MARK
		{
			set{ _recv_mark=value;}
			get{return _recv_mark;}
		}
		public string SERVER_IP
		{
			set{ _server_ip=value;}
			get{return _server_ip;}
		}
		public byte[] FAX_IMAGE
		{
			set{ _fax_image=value;}
			get{return _fax_image;}
		}
		/// <summary>
		/// C# names are case-sensitive, so callers must write flag, not FLAG.
		/// </summary>
		public int flag
		{
			set{ _flag=value;}
			get{return _flag;}
		}
		public int DOWN_MARK
		{
			set{ _down_mark=value;}
			get{return _down_mark;}
		}
		#endregion Model

	}
}
