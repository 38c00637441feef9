/*
 * Holds one log row behind get/set properties that store and return values with no logic.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// SysLogs:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class SysLogs
	{
		public SysLogs()
		{}
		#region Model
		private int _logid;
		private string _developman="";
		private string _appname="";
		private string _clsname="";
		private string _funname="";
		/// <summary>
		/// ErrInfo and ErrCode are stored as the text given, with no length limit applied here.
		/// </summary>
		private string _errinfo="";
		private string _errcode="";
		/// <summary>
		/// CrDate has no initializer, so it stays DateTime.MinValue until a caller sets it.
		/// </summary>
		private DateTime _crdate;
		public int LogID
		{
			set{ _logid=value;}
			get{return _logid;}
		}
		public string AppName
		{
			set{ _appname=value;}
			get{return _appname;}
		}
		public string ClsName
		{
			set{ _clsname=value;}
			get{return _clsname;}
		}
		public string FunName
		{
			set{ _funname=value;}
			get{return _funname;}
		}
		public string ErrInfo
		{
			set{ _errinfo=value;}
			get{return _errinfo;}
		}
		public string ErrCode
		{
			set{ _errcode=value;}
			get{return _errcode;}
		}
		public DateTime CrDate
		{
			set{ _crdate=value;}
			get{return _crdate;}
		}
		#endregion Model

	}
}
