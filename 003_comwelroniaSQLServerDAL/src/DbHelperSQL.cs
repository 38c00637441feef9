using System;
using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问基础类：执行存储过程和SQL语句，MainDAC 和 MultiDAC 各带自己的连接字符串
	/// </summary>
	internal static class DbHelperSQL
	{
		/// <summary>
		/// 执行SQL语句，返回影响的记录数，失败时抛出异常
		/// </summary>
		public static int ExecuteSql(string connectionString, string SQLString)
		{
			using (SqlConnection connection = new SqlConnection(connectionString))
			{
				using (SqlCommand cmd = new SqlCommand(SQLString, connection))
				{
					connection.Open();
					return cmd.ExecuteNonQuery();
				}
			}
		}

		/// <summary>
		/// 表中是否有满足条件的记录 whereText 以 " where" 开头
		/// </summary>
		public static bool Aft_Exists(string connectionString, string table, string whereText)
		{
			using (SqlConnection connection = new SqlConnection(connectionString))
			{
				using (SqlCommand cmd = new SqlCommand("select count(1) from " + table + whereText, connection))
				{
					connection.Open();
					object obj = cmd.ExecuteScalar();
					return obj != null && obj != DBNull.Value && int.Parse(obj.ToString()) > 0;
				}
			}
		}

		/// <summary>
		/// 执行存储过程，返回存储过程的返回值，rowsAffected 为影响的行数
		/// </summary>
		public static int RunProcedure(string connectionString, string storedProcName, SqlParameter[] parameters, out int rowsAffected)
		{
			using (SqlConnection connection = new SqlConnection(connectionString))
			{
				connection.Open();
				SqlCommand command = BuildQueryCommand(connection, storedProcName, parameters);
				command.Parameters.Add(new SqlParameter("ReturnValue", SqlDbType.Int, 4, ParameterDirection.ReturnValue, false, 0, 0, string.Empty, DataRowVersion.Default, null));
				rowsAffected = command.ExecuteNonQuery();
				object result = command.Parameters["ReturnValue"].Value;
				return result == null || result == DBNull.Value ? 0 : Convert.ToInt32(result);
			}
		}

		/// <summary>
		/// 执行存储过程，返回数据集
		/// </summary>
		public static DataSet RunProcedure(string connectionString, string storedProcName, SqlParameter[] parameters, string tableName)
		{
			using (SqlConnection connection = new SqlConnection(connectionString))
			{
				DataSet dataSet = new DataSet();
				connection.Open();
				SqlDataAdapter sqlDA = new SqlDataAdapter();
				sqlDA.SelectCommand = BuildQueryCommand(connection, storedProcName, parameters);
				sqlDA.Fill(dataSet, tableName);
				if (dataSet.Tables.Count == 0)
					dataSet.Tables.Add(tableName);
				connection.Close();
				return dataSet;
			}
		}

		/// <summary>
		/// 构建存储过程命令，加入调用者自己的参数对象，执行后可读回输出参数
		/// </summary>
		private static SqlCommand BuildQueryCommand(SqlConnection connection, string storedProcName, SqlParameter[] parameters)
		{
			SqlCommand command = new SqlCommand(storedProcName, connection);
			command.CommandType = CommandType.StoredProcedure;
			foreach (SqlParameter parameter in parameters)
			{
				if (parameter != null)
				{
					if ((parameter.Direction == ParameterDirection.InputOutput || parameter.Direction == ParameterDirection.Input) && parameter.Value == null)
					{
						parameter.Value = DBNull.Value;
					}
					command.Parameters.Add(parameter);
				}
			}
			return command;
		}
	}
}
