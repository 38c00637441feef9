/*
 * Holds one charge record in twenty-four fields behind get/set properties that store and return
 * values with no checks. It carries two parallel groups of seven ints, one prefixed Total_ and one
 * prefixed Real_, plus creator and checker names with timestamps.
 */
using System;
namespace com.welronia.Model
{
	/// <summary>
	/// SysUserAgentChargeLog:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class SysUserAgentChargeLog
	{
		public SysUserAgentChargeLog()
		{}
		#region Model
		/// <summary>
		/// GUID starts as an empty string and no code here generates one, so callers must supply
		/// it.
		/// </summary>
		private string _guid="";
		private int _id;
		private string _user_id="";
		private int _total_in_value;
		private int _total_local_value;
		private int _total_long_value;
		private int _total_out_value;
		private int _total_hire_value;
		private int _total_msg_value;
		/// <summary>
		/// Total_Value is stored, not computed, so it is never recalculated from the six other
		/// Total_ fields. With In at 10, Local at 20 and the rest at 0, Total_Value stays 0 until
		/// someone sets it to 30.
		/// </summary>
		private int _total_value;
		private int _real_in_value;
		private int _real_local_value;
		private int _real_long_value;
		private int _real_out_value;
		private int _real_hire_value;
		private int _real_msg_value;
		/// <summary>
		/// Real_Total_Value is likewise not derived from the Real_ fields, and no rule ties any
		/// Real_ value to its Total_ counterpart.
		/// </summary>
		private int _real_total_value;
		private int _pay_model;
		private string _remark="";
		private string _crman="";
		/// <summary>
		/// CrDate and CheckDate both take DateTime.Now at construction, so an unchecked record
		/// still shows a CheckDate close to its CrDate, while CheckMan stays empty until set.
		/// </summary>
		private DateTime _crdate=DateTime.Now;
		private string _checkman="";
		private DateTime _checkdate=DateTime.Now;
		private int _sts;
		public string GUID
		{
			set{ _guid=value;}
			get{return _guid;}
		}
		public int ID
		{
			set{ _id=value;}
			get{return _id;}
		}
		public string User_ID
		{
			set{ _user_id=value;}
			get{return _user_id;}
		}
		public int Total_In_Value
		{
			set{ _total_in_value=value;}
			get{return _total_in_value;}
		}
		public int Total_Local_Value
		{
			set{ _total_local_value=value;}
			get{return _total_local_value;}
		}
		public int Total_Long_Value
		{
			set{ _total_long_value=value;}
			get{return _total_long_value;}
		}
		public int Total_Out_Value
		{
			set{ _total_out_value=value;}
			get{return _total_out_value;}
		}
		public int Total_Hire_Value
		{
			set{ _total_hire_value=value;}
			get{return _total_hire_value;}
		}
		public int Total_Msg_Value
		{
			set{ _total_msg_value=value;}
			get{return _total_msg_value;}
		}
		public int Total_Value
		{
			set{ _total_value=value;}
			get{return _total_value;}
		}
		public int Real_In_Value
		{
			set{ _real_in_value=value;}
			get{return _real_in_value;}
		}
		public int Real_Local_Value
		{
			set{ _real_local_value=value;}
			get{return _real_local_value;}
		}
		public int Real_Long_Value
		{
			set{ _real_long_value=value;}
			get{return _real_long_value;}
		}
		public int Real_Out_Value
		{
			set{ _real_out_value=value;}
			get{return _real_out_value;}
		}
		public int Real_Hire_Value
		{
			set{ _real_hire_value=value;}
			get{return _real_hire_value;}
		}
		public int Real_Msg_Value
		{
			set{ _real_msg_value=value;}
			get{return _real_msg_value;}
		}
		public int Real_Total_Value
		{
			set{ _real_total_value=value;}
			get{return _real_total_value;}
		}
		public int Pay_Model
		{
			set{ _pay_model=value;}
			get{return _pay_model;}
		}
		public string Remark
		{
			set{ _remark=value;}
			get{return _remark;}
		}
		public string CrMan
		{
			set{ _crman=value;}
			get{return _crman;}
		}
		public DateTime CrDate
		{
			set{ _crdate=value;}
			get{return _crdate;}
		}
		public string CheckMan
		{
			set{ _checkman=value;}
			get{return _checkman;}
		}
		public DateTime CheckDate
		{
			set{ _checkdate=value;}
			get{return _checkdate;}
		}
		public int Sts
		{
			set{ _sts=value;}
			get{return _sts;}
		}
		#endregion Model

	}
}
