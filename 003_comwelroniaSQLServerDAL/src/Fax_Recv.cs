using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Fax_Recv 接收传真（recvfax）
	/// </summary>
	public class Fax_Recv
	{
		public Fax_Recv()
		{ }

		/// <summary>
		/// 黑名单过滤：黑名单号码发来的传真移入删除箱
		/// </summary>
		public void DoFilterBy_BlackList(string _user_id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80)};
			parameters[0].Value = _user_id;
			MainDAC.RunProcedure("UP_Fax_Recv_DoFilterBy_BlackList", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 更新推送Email状态
		/// </summary>
		public int Do_UpdatePushFax_ByAppCodeAndID(string _appcode, int _id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@ID", SqlDbType.Int,4)};
			parameters[0].Value = _appcode;
			parameters[1].Value = _id;
			MainDAC.RunProcedure("UP_Fax_Recv_Do_UpdatePushFax", parameters, out int rowsAffected);
			return rowsAffected;
		}
	}
}
