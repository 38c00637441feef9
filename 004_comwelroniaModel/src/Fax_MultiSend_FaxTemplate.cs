/*
 * Holds the settings and counters of one bulk fax send as a serializable, mutable record. Each
 * property copies a value to or from one private field with no checks and no link to other fields.
 * Every string starts empty, and the three DateTime fields start at construction time. A new
 * instance therefore reads back as blanks and the current moment rather than nulls and
 * DateTime.MinValue.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Fax_MultiSend_FaxTemplate:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Fax_MultiSend_FaxTemplate
    {
        public Fax_MultiSend_FaxTemplate()
        { }
        #region Model
        /// <summary>
        /// Every string field below has an initializer, so none reads null unless a caller assigns
        /// null. The ints without one start at 0, the same as those set to 0 explicitly.
        /// </summary>
        private int _id;
        private string _user_id = "";
        private string _fax_file ="";
        private string _user_file ="";
        private string _fax_num="";
        private string _caller_num="";
        private int _send_status=0;
        private string _remote_csid="";
        private string _remote_file="";
        /// <summary>
        /// SUBMIT_TIME and SEND_TIME are held as text, not DateTime. No parsing or format check
        /// happens here, and the empty default is not a date string.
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
        private string _approval="";
        private int _priority=0;
        private int _multi_send=0;
        private int _page_head=0;
        private string _send_voice="";
        private int _send_remote=0;
        private int _addflag=0;
        private string _sendservername="";
        private string _mobile_num="";
        private string _remark1="";
        private string _remark2="";
        private int _addrid;
        /// <summary>
        /// TotalNum, Successful and Failed are independent counters, and no property derives one
        /// from the others. Example: a caller recording 60 successes and 30 failures out of 100
        /// must set all three itself. The 10 unaccounted for are not computed anywhere here.
        /// </summary>
        private int _totalnum;
        private int _successful;
        private int _failed;
        private string _batchno = "";
        private string _appcode = "";
        /// <summary>
        /// SDate, EDate and CrDate each call DateTime.Now as the object is built, so they start
        /// equal or only ticks apart. An EDate assigned earlier than SDate is stored without
        /// complaint.
        /// </summary>
        private DateTime _sdate = DateTime.Now;
        private DateTime _edate = DateTime.Now;
        private string _serverip = "";
        private string _tname = "";
        private int _doflag;
        private string _dokey = "";
        private DateTime _crdate = DateTime.Now;
		/// <summary>
		/// ID stays 0 until assigned, and this class never generates it.
		/// </summary>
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
		public string APPROVAL
		{
			set{ _approval=value;}
			get{return _approval;}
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
		/// <summary>
		/// AddrID has no initializer and reads 0 until set.
		/// </summary>
		public int AddrID
		{
			set{ _addrid=value;}
			get{return _addrid;}
		}
		public string BatchNo
		{
			set{ _batchno=value;}
			get{return _batchno;}
		}
		public string AppCode
		{
			set{ _appcode=value;}
			get{return _appcode;}
		}
		public DateTime SDate
		{
			set{ _sdate=value;}
			get{return _sdate;}
		}
		public DateTime EDate
		{
			set{ _edate=value;}
			get{return _edate;}
		}
		public int TotalNum
		{
			set{ _totalnum=value;}
			get{return _totalnum;}
		}
		public int Successful
		{
			set{ _successful=value;}
			get{return _successful;}
		}
		public int Failed
		{
			set{ _failed=value;}
			get{return _failed;}
		}
		public string ServerIP
		{
			set{ _serverip=value;}
			get{return _serverip;}
		}
		public string TName
		{
			set{ _tname=value;}
			get{return _tname;}
		}
		/// <summary>
		/// DoFlag starts at 0, while DoKey starts as an empty string.
		/// </summary>
		public int DoFlag
		{
			set{ _doflag=value;}
			get{return _doflag;}
		}
		public string DoKey
		{
			set{ _dokey=value;}
			get{return _dokey;}
		}
		public DateTime CrDate
		{
			set{ _crdate=value;}
			get{return _crdate;}
		}
		#endregion Model

	}
}
