/*
 * Stores one address-list row as eight values behind get/set properties with no logic; strings
 * start empty and the three int fields start at zero.
 */
namespace com.welronia.Model
{
	/// <summary>
	/// Fax_MultiSend_AddressList:实体类(属性说明自动提取数据库字段的描述信息)
	/// </summary>
	public class Fax_MultiSend_AddressList
	{
		public Fax_MultiSend_AddressList()
		{}
		#region Model
		/// <summary>
		/// AddressID and ID are separate fields with separate properties, and setting one never
		/// changes the other.
		/// </summary>
		private int _addressid;
		private string _code="";
		private int _id;
		private string _user_id="";
		private string _contactor="";
		private string _fax_number="";
		private string _company="";
		/// <summary>
		/// OrderID defaults to zero, and no code here keeps it unique or ordered within a list.
		/// </summary>
		private int _orderid;
		public int AddressID
		{
			set{ _addressid=value;}
			get{return _addressid;}
		}
		public string Code
		{
			set{ _code=value;}
			get{return _code;}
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
		public string CONTACTOR
		{
			set{ _contactor=value;}
			get{return _contactor;}
		}
		public string FAX_NUMBER
		{
			set{ _fax_number=value;}
			get{return _fax_number;}
		}
		public string COMPANY
		{
			set{ _company=value;}
			get{return _company;}
		}
		public int OrderID
		{
			set{ _orderid=value;}
			get{return _orderid;}
		}
		#endregion Model

	}
}
