/*
 * Holds one server-list record in eighteen fields behind get/set properties that store and return
 * values without checks. Strings start empty and LastDate starts at the construction time.
 * FileTranType and Sts start at 1, while the other ints start at zero.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// SysCommonServerList:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class SysCommonServerList
	{
		public SysCommonServerList()
		{}
		#region Model
		private int _serverid;
		private int _clsid;
		/// <summary>
		/// Priority has no range or uniqueness check, so several records can share one value.
		/// </summary>
		private int _priority;
		private string _servername="";
		private string _appurl="";
		private string _serverip="";
		/// <summary>
		/// Counts is a plain int; the setter neither increments it nor rejects negative values.
		/// </summary>
		private int _counts;
		private string _servermaster="";
		private string _moblie="";
		private string _email="";
		/// <summary>
		/// SouServer with SouFile and DesServer with DesFile are two independent pairs of strings,
		/// and nothing here moves any file between them.
		/// </summary>
		private string _souserver="";
		private string _soufile="";
		private string _desserver="";
		private string _desfile="";
		private int _filetrantype=1;
		/// <summary>
		/// LastDate is set from DateTime.Now once per instance and is not refreshed when other
		/// properties change.
		/// </summary>
		private DateTime _lastdate=DateTime.Now;
		private string _descript="";
		private int _sts=1;
		public int ServerID
		{
			set{ _serverid=value;}
			get{return _serverid;}
		}
		public int ClsID
		{
			set{ _clsid=value;}
			get{return _clsid;}
		}
		public int Priority
		{
			set{ _priority=value;}
			get{return _priority;}
		}
		public string ServerName
		{
			set{ _servername=value;}
			get{return _servername;}
		}
		public string AppUrl
		{
			set{ _appurl=value;}
			get{return _appurl;}
		}
		public string ServerIP
		{
			set{ _serverip=value;}
			get{return _serverip;}
		}
		public int Counts
		{
			set{ _counts=value;}
			get{return _counts;}
		}
		public string ServerMaster
		{
			set{ _servermaster=value;}
			get{return _servermaster;}
		}
		public string Moblie
		{
			set{ _moblie=value;}
			get{return _moblie;}
		}
		public string Email
		{
			set{ _email=value;}
			get{return _email;}
		}
		public string SouServer
		{
			set{ _souserver=value;}
			get{return _souserver;}
		}
		public string SouFile
		{
			set{ _soufile=value;}
			get{return _soufile;}
		}
		public string DesServer
		{
			set{ _desserver=value;}
			get{return _desserver;}
		}
		public string DesFile
		{
			set{ _desfile=value;}
			get{return _desfile;}
		}
		public int FileTranType
		{
			set{ _filetrantype=value;}
			get{return _filetrantype;}
		}
		public DateTime LastDate
		{
			set{ _lastdate=value;}
			get{return _lastdate;}
		}
		public string Descript
		{
			set{ _descript=value;}
			get{return _descript;}
		}
		public int Sts
		{
			set{ _sts=value;}
			get{return _sts;}
		}
		#endregion Model

	}
}
