/*
 * Describes one uploaded address spreadsheet for a bulk send as a serializable, mutable record.
 * Unlike the plainer entity classes, most string fields start as empty strings, and CrDate starts
 * at the moment of construction. A fresh instance therefore needs no null handling for those
 * members. XLS_NAME is the one string left null until assigned.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Fax_MultiSend_AddXls:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Fax_MultiSend_AddXls
	{
		public Fax_MultiSend_AddXls()
		{}
		#region Model
		private int _id;
		private string _user_id="";
		private string _xls_name;
        /// <summary>
        /// ADDR_AMOUNT, IsAuto and Sts have no initializer and read 0 until set.
        /// </summary>
        private int _addr_amount;
        private string _sysfile = "";
        private string _descript = "";
        private string _tname = "";
        private string _title = "";
        private string _code = "";
        /// <summary>
        /// DateTime.Now is read once, in local time, when each instance is constructed. Objects
        /// built moments apart carry slightly different CrDate values unless the caller overwrites
        /// them.
        /// </summary>
        private DateTime _crdate = DateTime.Now;
        private int _isauto;
        private int _sts;
		/// <summary>
		/// ID
		/// </summary>
		public int ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 用户ID
		/// </summary>
		public string USER_ID
		{
			set{ _user_id=value;}
			get{return _user_id;}
		}
		/// <summary>
		/// 文件名
		/// </summary>
		public string XLS_NAME
		{
			set{ _xls_name=value;}
			get{return _xls_name;}
		}
		/// <summary>
		/// 地址总数
		/// </summary>
		public int ADDR_AMOUNT
		{
			set{ _addr_amount=value;}
			get{return _addr_amount;}
		}
        public string SysFile
        {
            set { _sysfile = value; }
            get { return _sysfile; }
        }
        public string Descript
        {
            set { _descript = value; }
            get { return _descript; }
        }
        public string TName
        {
            set { _tname = value; }
            get { return _tname; }
        }
        public string Title
        {
            set { _title = value; }
            get { return _title; }
        }
        public string Code
        {
            set { _code = value; }
            get { return _code; }
        }
        public DateTime CrDate
        {
            set { _crdate = value; }
            get { return _crdate; }
        }
        public int IsAuto
        {
            set { _isauto = value; }
            get { return _isauto; }
        }
		public int Sts
		{
			set{ _sts=value;}
			get{return _sts;}
		}
		#endregion Model

	}
}
