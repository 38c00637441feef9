/*
 * Holds one admin user record as a serializable, mutable object. Each property reads or writes its
 * own private field with no checks, so null strings and any int values are stored unchanged. No
 * member calls another, and nothing keeps the fields consistent with each other.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Admin_User:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Admin_User
	{
		public Admin_User()
		{}
		#region Model
		/// <summary>
		/// Fields without an initializer keep the C# defaults until set: strings are null, ints are
		/// 0 and addtime is DateTime.MinValue.
		/// </summary>
		private int _id;
		private string _uid;
        private string _pwd;
        private string _depname;
		private string _uname;
		private string _address;
		private string _tel;
		private string _optype;
		/// <summary>
		/// The explicit 0 here and on _flag equals the int default, so a new instance reads 0
		/// either way.
		/// </summary>
		private int _wtype=0;
		private DateTime _addtime;
		private string _menu;
		private string _compname;
		private int _flag=0;
		public int id
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string uid
		{
			set{ _uid=value;}
			get{return _uid;}
		}
		public string pwd
		{
			set{ _pwd=value;}
			get{return _pwd;}
		}
		public string depname
		{
			set{ _depname=value;}
			get{return _depname;}
		}
		public string uname
		{
			set{ _uname=value;}
			get{return _uname;}
		}
		public string address
		{
			set{ _address=value;}
			get{return _address;}
		}
		public string tel
		{
			set{ _tel=value;}
			get{return _tel;}
		}
		public string optype
		{
			set{ _optype=value;}
			get{return _optype;}
		}
		public int wtype
		{
			set{ _wtype=value;}
			get{return _wtype;}
		}
        public DateTime addtime
		{
			set{ _addtime=value;}
			get{return _addtime;}
		}
		public string menu
		{
			set{ _menu=value;}
			get{return _menu;}
		}
		public string compname
		{
			set{ _compname=value;}
			get{return _compname;}
		}
		public int flag
		{
			set{ _flag=value;}
			get{return _flag;}
		}
		#endregion Model

	}
}
