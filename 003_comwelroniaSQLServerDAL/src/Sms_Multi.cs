using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Sms_Multi 短信群发队列
	/// </summary>
	public class Sms_Multi
	{
		public Sms_Multi()
		{ }

		/// <summary>
		/// 增加短信，返回编号
		/// </summary>
		public int Add(com.welronia.Model.Sms_Multi model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Count", SqlDbType.Int,4),
					new SqlParameter("@Mobile", SqlDbType.VarChar,1000),
					new SqlParameter("@Content", SqlDbType.NVarChar),
					new SqlParameter("@SendType", SqlDbType.Int,4)};
			parameters[0].Value = model.User_ID;
			parameters[1].Value = model.Count;
			parameters[2].Value = model.Mobile;
			parameters[3].Value = model.Content;
			parameters[4].Value = model.SendType;
			return MultiDAC.RunProcedure("UP_Sms_Multi_ADD", parameters, out int rowsAffected);
		}
	}
}
