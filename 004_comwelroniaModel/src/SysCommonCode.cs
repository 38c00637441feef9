/*
 * Carries one row of code or naming settings as a mutable object, with no serialization attribute.
 * ModelA and ModelB start at 1, the other ints start at 0, and all strings start empty. An
 * unfilled instance is therefore not all zeros.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// Sys_Common_Code 字段信息
	/// </summary>
	public class SysCommonCode
	{
		private int _clsid;
		private string _cyc = "";
		private string _name = "";
		/// <summary>
		/// Because of these explicit 1 defaults, a caller that never sets ModelA or ModelB passes
		/// on 1, not 0.
		/// </summary>
		private int _modela = 1;
		private int _modelb = 1;
		private int _ival;
        private string _sval = "";
        private string _prefix = "";
        /// <summary>
        /// IsNew and IsPrefix are ints, not bools. Any value is stored, not just 0 and 1.
        /// </summary>
        private int _isnew;
        private int _isprefix;
		public SysCommonCode()
		{
		}
		/// <summary>
		/// 序列号
		/// </summary>
		public int ClsID
		{
			set{ _clsid=value;}
			get{return _clsid;}
		}
		/// <summary>
		/// 命名类型
		/// </summary>
		public string Cyc
		{
			set{ _cyc=value;}
			get{return _cyc;}
		}
		/// <summary>
		/// 命名的key
		/// </summary>
		public string Name
		{
			set{ _name=value;}
			get{return _name;}
		}
		/// <summary>
		/// 自定义类型1.城市代码
		/// </summary>
		public int ModelA
		{
			set{ _modela=value;}
			get{return _modela;}
		}
		/// <summary>
		/// 自定类型2
		/// </summary>
		public int ModelB
		{
			set{ _modelb=value;}
			get{return _modelb;}
		}
		/// <summary>
		/// 整型值
		/// </summary>
		public int IVal
		{
			set{ _ival=value;}
			get{return _ival;}
		}
        public string SVal
        {
            set { _sval = value; }
            get { return _sval; }
        }
        public string Prefix
        {
            set { _prefix = value; }
            get { return _prefix; }
        }
        public int IsNew
        {
            set { _isnew = value; }
            get { return _isnew; }
        }
        public int IsPrefix
        {
            set { _isprefix = value; }
            get { return _isprefix; }
        }
	}
}
