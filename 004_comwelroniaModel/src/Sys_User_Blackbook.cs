/*
 * Holds one list entry for a user as a serializable, mutable record. AppCode and Line_Num start
 * empty, and User_ID starts with a fixed non-empty default, so an unassigned User_ID never reads
 * back as empty.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Sys_User_Blackbook:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Sys_User_BlackBook
	{
		public Sys_User_BlackBook()
		{}
		#region Model
		private int _id;
        private string _appcode = "";
		private string _user_id="demouser";
		private string _line_num="";
		/// <summary>
		/// ID
		/// </summary>
		public int ID
		{
			set{ _id=value;}
			get{return _id;}
		}
        public string AppCode
        {
            set { _appcode = value; }
            get { return _appcode; }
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
		/// 发送用传真号
		/// </summary>
		public string Line_Num
		{
			set{ _line_num=value;}
			get{return _line_num;}
		}
		#endregion Model

	}
}
