using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Agent 子账户（分机）
	/// </summary>
	public class Agent
	{
		public Agent()
		{ }

		/// <summary>
		/// 校验子账户 cls 0分机 1直播户 返回 1可用 2子账户不可用 0账户不可用
		/// </summary>
		public int CheckAgentUser(string _agent, string _pw, string _user_id, int cls)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Agent", SqlDbType.VarChar,80),
					new SqlParameter("@PassWord", SqlDbType.VarChar,50),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@Result", SqlDbType.Int,4)};
			parameters[0].Value = _agent;
			parameters[1].Value = _pw;
			parameters[2].Value = _user_id;
			parameters[3].Value = cls;
			parameters[4].Direction = ParameterDirection.Output;
			MainDAC.RunProcedure("UP_Agent_CheckAgentUser", parameters, out int rowsAffected);
			return (int)parameters[4].Value;
		}
	}
}
