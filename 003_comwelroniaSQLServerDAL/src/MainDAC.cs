using System.Configuration;
using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 用户、编码、服务器列表和充值日志数据库 的访问类，连接字符串取自宿主配置的 MainDAC 项
	/// </summary>
	public static class MainDAC
	{
		public static string connectionString = ConfigurationManager.AppSettings["MainDAC"];

		/// <summary>
		/// 执行SQL语句，失败时抛出异常
		/// </summary>
		public static int ExecuteSql(string SQLString)
		{
			return DbHelperSQL.ExecuteSql(connectionString, SQLString);
		}

		/// <summary>
		/// 表中是否有满足条件的记录 whereText 以 " where" 开头
		/// </summary>
		public static bool Aft_Exists(string table, string whereText)
		{
			return DbHelperSQL.Aft_Exists(connectionString, table, whereText);
		}

		/// <summary>
		/// 执行存储过程，返回存储过程的返回值
		/// </summary>
		public static int RunProcedure(string storedProcName, SqlParameter[] parameters, out int rowsAffected)
		{
			return DbHelperSQL.RunProcedure(connectionString, storedProcName, parameters, out rowsAffected);
		}

		/// <summary>
		/// 执行存储过程，返回数据集
		/// </summary>
		public static DataSet RunProcedure(string storedProcName, SqlParameter[] parameters, string tableName)
		{
			return DbHelperSQL.RunProcedure(connectionString, storedProcName, parameters, tableName);
		}
	}
}
