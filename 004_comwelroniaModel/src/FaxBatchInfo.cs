/*
 * Carries ten values for one batch record through get/set properties that only read and write
 * their private fields; nothing validates them or links them to each other.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// FaxBatchInfo:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class FaxBatchInfo
	{
		public FaxBatchInfo()
		{}
		#region Model
		private string _batchno="";
		private string _user_id="";
		/// <summary>
		/// SDate and EDate have no initializer, so they stay DateTime.MinValue until set, and no
		/// code checks EDate against SDate.
		/// </summary>
		private DateTime _sdate;
		private DateTime _edate;
		/// <summary>
		/// The setters accept any counts, so Successful plus Failed is never checked against
		/// TotalNum.
		/// </summary>
		private int _totalnum;
		private int _successful;
		private int _failed;
		private string _serverip="";
		private string _tname="";
		private int _addrid;
		public string BatchNo
		{
			set{ _batchno=value;}
			get{return _batchno;}
		}
		public string User_ID
		{
			set{ _user_id=value;}
			get{return _user_id;}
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
		public int AddrID
		{
			set{ _addrid=value;}
			get{return _addrid;}
		}
		#endregion Model

	}
}
