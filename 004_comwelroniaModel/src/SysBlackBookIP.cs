/*
 * Holds one IP entry with an app code, a count and two timestamps behind plain get/set properties.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// SysBlackBookIP:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class SysBlackBookIP
	{
		public SysBlackBookIP()
		{}
		#region Model
		private int _clsid;
		private string _ip="";
		private string _appcode="";
		private int _times;
		/// <summary>
		/// The two DateTime.Now initializers run separately at construction, so CrDate and
		/// LastModify may differ by a few ticks, and neither one updates when Times changes.
		/// </summary>
		private DateTime _crdate=DateTime.Now;
		private DateTime _lastmodify=DateTime.Now;
		public int ClsID
		{
			set{ _clsid=value;}
			get{return _clsid;}
		}
		public string IP
		{
			set{ _ip=value;}
			get{return _ip;}
		}
		public string AppCode
		{
			set{ _appcode=value;}
			get{return _appcode;}
		}
		public int Times
		{
			set{ _times=value;}
			get{return _times;}
		}
		public DateTime CrDate
		{
			set{ _crdate=value;}
			get{return _crdate;}
		}
		public DateTime LastModify
		{
			set{ _lastmodify=value;}
			get{return _lastmodify;}
		}
		#endregion Model

	}
}
