using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Fax_MultiSend_AddressList 群发通讯列表
	/// </summary>
	public class Fax_MultiSend_AddressList
	{
		public Fax_MultiSend_AddressList()
		{ }

		/// <summary>
		/// 增加一条数据，返回编号
		/// </summary>
		public int Add(com.welronia.Model.Fax_MultiSend_AddressList model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Code", SqlDbType.VarChar,50),
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@CONTACTOR", SqlDbType.NVarChar),
					new SqlParameter("@FAX_NUMBER", SqlDbType.VarChar,30),
					new SqlParameter("@COMPANY", SqlDbType.NVarChar),
					new SqlParameter("@OrderID", SqlDbType.Int,4)};
			parameters[0].Value = model.Code;
			parameters[1].Value = model.ID;
			parameters[2].Value = model.User_ID;
			parameters[3].Value = model.CONTACTOR;
			parameters[4].Value = model.FAX_NUMBER;
			parameters[5].Value = model.COMPANY;
			parameters[6].Value = model.OrderID;
			return MultiDAC.RunProcedure("UP_Fax_MultiSend_AddressList_ADD", parameters, out int rowsAffected);
		}
	}
}
