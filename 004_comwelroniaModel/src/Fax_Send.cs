/*
 * Holds one fax send record as a serializable, mutable object. Each property is a direct get or
 * set on one private field, with no validation or link between fields. All ints start at 0 and
 * almost all strings start empty, so a fresh instance can be filled selectively. USER_ID is the
 * exception and reads back null until assigned.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Fax_Send:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Fax_Send
	{
		public Fax_Send()
		{}
		#region Model
        /// <summary>
        /// _id, _send_id, _orderid and _send_remote lack initializers but still start at 0 as ints.
        /// _user_id is the only string field that starts null.
        /// </summary>
        private int _id;
		private int _send_id;
		private int _orderid;
		private string _user_id;
		private string _fax_file="";
		private string _user_file="";
		private string _fax_num="";
		private string _caller_num="";
		private int _send_status=0;
		private int _failed_reason=0;
		private int _freeze=0;
		private string _remote_csid="";
		private string _remote_file="";
		/// <summary>
		/// Submit and send times are kept as text, not DateTime. Nothing here parses them or checks
		/// their format.
		/// </summary>
		private string _submit_time="";
		private string _send_time="";
		private string _sender="";
		private string _receiver="";
		private string _from_company="";
		private string _to_company="";
		private int _resend_times=0;
		private int _resend_delay=0;
		private string _local_csid="";
		private int _view_status=0;
		private string _approval="";
		private int _delete_mark=0;
		/// <summary>
		/// Page, time and cost values are separate ints, and no property computes one from another.
		/// Example: setting SECONDS to 130 leaves MINUTES at whatever was last assigned, and
		/// SENT_PAGES may exceed FAX_PAGES if a caller sets it so.
		/// </summary>
		private int _fax_pages=0;
		private int _sent_pages=0;
		private int _seconds=0;
		private int _minutes=0;
		/// <summary>
		/// RATE and USED_VALUE are plain stored ints. No property multiplies a rate by pages or
		/// minutes, so any charge must be worked out by the caller.
		/// </summary>
		private int _rate=0;
		private int _used_value=0;
		private int _priority=0;
		private int _multi_send=0;
		private int _page_head=0;
		private string _send_voice="";
		private int _send_remote;
		private int _addflag=0;
		private string _sendservername="";
		private string _mobile_num="";
		private string _remark1="";
		private string _remark2="";
		private int _flag=0;
        private string _dokey = "";
        private string _batchno = "";
        private string _appcode = "";
		/// <summary>
		/// ID stays 0 until assigned, and this class never generates it.
		/// </summary>
		public int ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public int SEND_ID
		{
			set{ _send_id=value;}
			get{return _send_id;}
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
		public string USER_FILE
		{
			set{ _user_file=value;}
			get{return _user_file;}
		}
		public string FAX_NUM
		{
			set{ _fax_num=value;}
			get{return _fax_num;}
		}
		public string CALLER_NUM
		{
			set{ _caller_num=value;}
			get{return _caller_num;}
		}
		public int SEND_STATUS
		{
			set{ _send_status=value;}
			get{return _send_status;}
		}
		public int FAILED_REASON
		{
			set{ _failed_reason=value;}
			get{return _failed_reason;}
		}
		public int FREEZE
		{
			set{ _freeze=value;}
			get{return _freeze;}
		}
		public string REMOTE_CSID
		{
			set{ _remote_csid=value;}
			get{return _remote_csid;}
		}
		public string REMOTE_FILE
		{
			set{ _remote_file=value;}
			get{return _remote_file;}
		}
		public string SUBMIT_TIME
		{
			set{ _submit_time=value;}
			get{return _submit_time;}
		}
		public string SEND_TIME
		{
			set{ _send_time=value;}
			get{return _send_time;}
		}
		public string SENDER
		{
			set{ _sender=value;}
			get{return _sender;}
		}
		public string RECEIVER
		{
			set{ _receiver=value;}
			get{return _receiver;}
		}
		public string FROM_COMPANY
		{
			set{ _from_company=value;}
			get{return _from_company;}
		}
		public string TO_COMPANY
		{
			set{ _to_company=value;}
			get{return _to_company;}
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
		public string LOCAL_CSID
		{
			set{ _local_csid=value;}
			get{return _local_csid;}
		}
		public int VIEW_STATUS
		{
			set{ _view_status=value;}
			get{return _view_status;}
		}
		public string APPROVAL
		{
			set{ _approval=value;}
			get{return _approval;}
		}
		public int DELETE_MARK
		{
			set{ _delete_mark=value;}
			get{return _delete_mark;}
		}
		public int FAX_PAGES
		{
			set{ _fax_pages=value;}
			get{return _fax_pages;}
		}
		public int SENT_PAGES
		{
			set{ _sent_pages=value;}
			get{return _sent_pages;}
		}
		public int SECONDS
		{
			set{ _seconds=value;}
			get{return _seconds;}
		}
		public int MINUTES
		{
			set{ _minutes=value;}
			get{return _minutes;}
		}
		public int RATE
		{
			set{ _rate=value;}
			get{return _rate;}
		}
		public int USED_VALUE
		{
			set{ _used_value=value;}
			get{return _used_value;}
		}
		public int PRIORITY
		{
			set{ _priority=value;}
			get{return _priority;}
		}
		public int MULTI_SEND
		{
			set{ _multi_send=value;}
			get{return _multi_send;}
		}
		public int PAGE_HEAD
		{
			set{ _page_head=value;}
			get{return _page_head;}
		}
		public string SEND_VOICE
		{
			set{ _send_voice=value;}
			get{return _send_voice;}
		}
		public int SEND_REMOTE
		{
			set{ _send_remote=value;}
			get{return _send_remote;}
		}
		public int addflag
		{
			set{ _addflag=value;}
			get{return _addflag;}
		}
		public string SENDSERVERNAME
		{
			set{ _sendservername=value;}
			get{return _sendservername;}
		}
		public string MOBILE_NUM
		{
			set{ _mobile_num=value;}
			get{return _mobile_num;}
		}
		public string REMARK1
		{
			set{ _remark1=value;}
			get{return _remark1;}
		}
		public string REMARK2
		{
			set{ _remark2=value;}
			get{return _remark2;}
		}
		public int FLAG
		{
			set{ _flag=value;}
			get{return _flag;}
		}
        /// <summary>
        /// 数据唯一码
        /// </summary>
        public string DoKey
        {
            set { _dokey = value; }
            get { return _dokey; }
        }
        /// <summary>
        /// 本流发送计数
        /// </summary>
        public int OrderID
        {
            set { _orderid = value; }
            get { return _orderid; }
        }
        public string BatchNo
        {
            set { _batchno = value; }
            get { return _batchno; }
        }
        public string AppCode
        {
            set { _appcode = value; }
            get { return _appcode; }
        }
		#endregion Model

	}
}
