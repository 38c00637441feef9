/*
 * Holds four values behind plain get/set properties; the setters store whatever they are given,
 * with no checks.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// AddrsGroup:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class AddrsGroup
	{
		public AddrsGroup()
		{}
		#region Model
		private int _id;
		private string _user_id="";
		private string _troop_id="";
		/// <summary>
		/// DateTime.Now.ToString() runs once per instance, so the stored text is the local time at
		/// construction, written in the current culture's format.
		/// </summary>
		private string _create_time=DateTime.Now.ToString();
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
		public string TROOP_ID
		{
			set{ _troop_id=value;}
			get{return _troop_id;}
		}
		public string CREATE_TIME
		{
			set{ _create_time=value;}
			get{return _create_time;}
		}
		#endregion Model

	}
}
