namespace com.welronia.Model
{
	/// <summary>
	/// 统一操作的返回类
	/// </summary>
	public class ReturnInfo
	{
        /// <summary>
        /// A new result has Sts false and Rows 0, so failure is the default until a caller sets
        /// Sts.
        /// </summary>
        private int _rows;
        private bool _sts;
		/// <summary>
		/// ErrInfo and ErrCode start empty, never null, so callers can compare or concatenate them
		/// without a null check.
		/// </summary>
		private string _errinfo = "";
		private string _errcode = "";
		public ReturnInfo()
		{
		}
		/// <summary>
		/// 错误提示信息
		/// </summary>
		public string ErrInfo
		{
			set{ _errinfo=value;}
			get{return _errinfo;}
		}
		/// <summary>
		/// 错误代码
		/// </summary>
		public string ErrCode
		{
			set{ _errcode=value;}
			get{return _errcode;}
		}
		/// <summary>
		/// 影响行数
		/// </summary>
		public int Rows
		{
			set{ _rows=value;}
			get{return _rows;}
		}
		/// <summary>
		/// 成功标志
		/// </summary>
		public bool Sts
		{
			set{ _sts=value;}
			get{return _sts;}
		}
	}
}
