/*
 * Holds one bulk SMS request as a serializable, mutable record. User_ID, Mobile and Content start
 * as empty strings, and Count and SendType start at 0.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Sms_Multi:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Sms_Multi
	{
		public Sms_Multi()
		{}
		#region Model
        private int _id;
		private string _user_id="";
		private int _count;
		private string _mobilenum="";
		private string _msgcontent="";
        private DateTime _send_time = DateTime.Now;
		private int _sendtype;
		public int ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string User_ID
		{
			set{ _user_id=value;}
			get{return _user_id;}
		}
		/// <summary>
		/// Count is stored as given. It is not derived from the numbers held in Mobile.
		/// </summary>
		public int Count
		{
			set{ _count=value;}
			get{return _count;}
		}
		/// <summary>
		/// Mobile and Content read and write fields with different names (_mobilenum and
		/// _msgcontent). This matters wherever mapping is done by field name, as with the runtime
		/// serializer.
		/// </summary>
		public string Mobile
		{
			set{ _mobilenum=value;}
			get{return _mobilenum;}
		}
		public string Content
		{
			set{ _msgcontent=value;}
			get{return _msgcontent;}
		}
		public int SendType
		{
			set{ _sendtype=value;}
			get{return _sendtype;}
		}
		#endregion Model

	}
}
