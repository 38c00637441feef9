/*
 * Holds one SMS record in eight fields behind get/set properties with no logic.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// SingleSMS:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class SingleSMS
	{
		public SingleSMS()
		{}
		#region Model
		private int _id;
		/// <summary>
		/// The string fields here have no initializer, so user_name, msg_type, mobilenum and
		/// sendmsg are null until set.
		/// </summary>
		private string _user_name;
		private string _msg_type;
		private string _mobilenum;
		private string _sendmsg;
		/// <summary>
		/// addtime defaults to DateTime.MinValue, and sendflag and DoFlag default to zero.
		/// </summary>
		private DateTime _addtime;
		private int _sendflag;
		private int _doflag;
		public int id
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string user_name
		{
			set{ _user_name=value;}
			get{return _user_name;}
		}
		public string msg_type
		{
			set{ _msg_type=value;}
			get{return _msg_type;}
		}
		public string mobilenum
		{
			set{ _mobilenum=value;}
			get{return _mobilenum;}
		}
		public string sendmsg
		{
			set{ _sendmsg=value;}
			get{return _sendmsg;}
		}
		public DateTime addtime
		{
			set{ _addtime=value;}
			get{return _addtime;}
		}
		public int sendflag
		{
			set{ _sendflag=value;}
			get{return _sendflag;}
		}
		public int DoFlag
		{
			set{ _doflag=value;}
			get{return _doflag;}
		}
		#endregion Model

	}
}
