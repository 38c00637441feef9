/*
 * Stores the values of one agent account as a serializable, mutable object. Every property passes
 * straight through to a private field, with no validation, conversion or link between fields.
 * Callers fill it one property at a time after the parameterless constructor. No field has an
 * initializer, so any string never assigned reads back as null rather than empty, and open_date
 * and term_date read back as DateTime.MinValue.
 */
using System;

namespace com.welronia.Model
{
	/// <summary>
	/// Agent:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	[Serializable]
	public partial class Agent
	{
		/// <summary>
		/// The empty constructor leaves every field at its type default, because none of the fields
		/// below is initialized.
		/// </summary>
		public Agent()
		{}
		#region Model
		/// <summary>
		/// Ints start at 0 and strings at null. Code that concatenates, trims or compares these
		/// values after only some properties are set must expect null.
		/// </summary>
		private int _id;
		private string _user_id;
		private string _passwd;
        private string _c_code;
        private string _power;
        private string _logoimg;
		private string _grade;
		private int _user_level;
		private int _floor;
		private int _puid;
		private int _user_status;
		private int _user_type;
		private string _company;
		private string _areaid;
		private string _unit;
		private string _city;
		private string _address;
		private string _duty;
		private string _conname;
		private string _mobile;
		private string _tel_num;
		private string _email;
		private string _line_num;
		private string _main_option;
		/// <summary>
		/// Unassigned dates stay at DateTime.MinValue. No property checks that term_date is later
		/// than open_date, so any pair of values is stored as given.
		/// </summary>
		private DateTime _open_date;
		private DateTime _term_date;
		private string _sell_uname;
		private string _msg_value;
		private string _tip_mobile_num;
        private string _account;
        private string _email_addr;
        private string _email_pass;
        private string _email_smpt;
		public int id
		{
			set{ _id=value;}
			get{return _id;}
		}
		/// <summary>
		/// 登陆用户名
		/// </summary>
		public string user_id
		{
			set{ _user_id=value;}
			get{return _user_id;}
		}
		/// <summary>
		/// 密码
		/// </summary>
		public string passwd
		{
			set{ _passwd=value;}
			get{return _passwd;}
		}
		/// <summary>
		/// 代理商代码
		/// </summary>
		public string c_code
		{
			set{ _c_code=value;}
			get{return _c_code;}
		}
		/// <summary>
		/// 域功能
		/// </summary>
		public string power
		{
			set{ _power=value;}
			get{return _power;}
		}
		/// <summary>
		/// 简体LOGO
		/// </summary>
		public string logoimg
		{
			set{ _logoimg=value;}
			get{return _logoimg;}
		}
		/// <summary>
		/// 代理商分类
		/// </summary>
		public string grade
		{
			set{ _grade=value;}
			get{return _grade;}
		}
		public int user_level
		{
			set{ _user_level=value;}
			get{return _user_level;}
		}
		/// <summary>
		/// 样式
		/// </summary>
		public int floor
		{
			set{ _floor=value;}
			get{return _floor;}
		}
		public int puid
		{
			set{ _puid=value;}
			get{return _puid;}
		}
		/// <summary>
		/// 代理商账号状态
		/// </summary>
		public int user_status
		{
			set{ _user_status=value;}
			get{return _user_status;}
		}
		/// <summary>
		/// 用户类型
		/// </summary>
		public int user_type
		{
			set{ _user_type=value;}
			get{return _user_type;}
		}
		/// <summary>
		/// 代理商公司
		/// </summary>
		public string company
		{
			set{ _company=value;}
			get{return _company;}
		}
		public string areaid
		{
			set{ _areaid=value;}
			get{return _areaid;}
		}
		/// <summary>
		/// 传真发送公司
		/// </summary>
		public string unit
		{
			set{ _unit=value;}
			get{return _unit;}
		}
		/// <summary>
		/// 城市
		/// </summary>
		public string city
		{
			set{ _city=value;}
			get{return _city;}
		}
		/// <summary>
		/// 地址
		/// </summary>
		public string address
		{
			set{ _address=value;}
			get{return _address;}
		}
		public string duty
		{
			set{ _duty=value;}
			get{return _duty;}
		}
		public string conname
		{
			set{ _conname=value;}
			get{return _conname;}
		}
		public string mobile
		{
			set{ _mobile=value;}
			get{return _mobile;}
		}
		/// <summary>
		/// 电话
		/// </summary>
		public string tel_num
		{
			set{ _tel_num=value;}
			get{return _tel_num;}
		}
		/// <summary>
		/// 邮箱
		/// </summary>
		public string email
		{
			set{ _email=value;}
			get{return _email;}
		}
		public string line_num
		{
			set{ _line_num=value;}
			get{return _line_num;}
		}
		public string main_option
		{
			set{ _main_option=value;}
			get{return _main_option;}
		}
		/// <summary>
		/// Returns DateTime.MinValue until assigned, because _open_date has no initializer. A
		/// caller that formats or compares this date should handle that value.
		/// </summary>
		public DateTime open_date
		{
			set{ _open_date=value;}
			get{return _open_date;}
		}
		public DateTime term_date
		{
			set{ _term_date=value;}
			get{return _term_date;}
		}
		public string sell_uname
		{
			set{ _sell_uname=value;}
			get{return _sell_uname;}
		}
		/// <summary>
		/// 类型|公司|部门|员工
		/// </summary>
		public string msg_value
		{
			set{ _msg_value=value;}
			get{return _msg_value;}
		}
		public string tip_mobile_num
		{
			set{ _tip_mobile_num=value;}
			get{return _tip_mobile_num;}
		}
		/// <summary>
		/// 账号
		/// </summary>
		public string account
		{
			set{ _account=value;}
			get{return _account;}
		}
		/// <summary>
		/// 账户邮箱
		/// </summary>
		public string email_addr
		{
			set{ _email_addr=value;}
			get{return _email_addr;}
		}
		/// <summary>
		/// 密码
		/// </summary>
		public string email_pass
		{
			set{ _email_pass=value;}
			get{return _email_pass;}
		}
		/// <summary>
		/// 邮箱服务器
		/// </summary>
		public string email_smpt
		{
			set{ _email_smpt=value;}
			get{return _email_smpt;}
		}
		#endregion Model

	}
}
