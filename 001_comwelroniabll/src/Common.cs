/*
 * Base class for the business classes: it holds per-instance scratch fields for SQL text and batch
 * numbers, and wraps MainDAC calls that run raw SQL or stored procedures with parameter arrays.
 * ExecuteSQL and the two list methods turn exceptions into an error message or a null DataSet,
 * while GetNotice and GetServerInfo let them propagate. The constructor gives each instance its
 * own FaxBatchInfo, which GetCommonCode and subclasses use to issue batch numbers.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 公共方法业务处理逻辑层
	/// </summary>
	public class Common
	{
		//构造函数
		/// <summary>
		/// 构造函数
		/// </summary>
		public Common()
		{
			//通用变量 
			objBatch = new FaxBatchInfo(); 
		}
		/// <summary>
		/// Subclasses assign StrWhere before each query and the value stays on the instance between
		/// calls.
		/// </summary>
		protected string StrSQL = "";
		protected string StrWhere = "";
		/// <summary>
		/// Subclasses call CreateNewBatchNo on this object and keep the result in BatchNo.
		/// </summary>
		protected FaxBatchInfo objBatch = null; //批次号
		protected string BatchNo = ""; //批次号

		#region 公用方法

		/// <summary>
		/// 创建一个文档号，返回此编号
		/// </summary>
		/// <param name="user_id">用户编号</param>
		/// <param name="clsid">业务类型 1 单发传真  2 群发传真  3 收费传真  4 彩信 5 群发短信</param>
		/// <returns>批次号</returns>
		public string GetCommonCode( string user_id , int clsid )
		{
			return objBatch.CreateNewBatchNo( user_id , clsid);
		}

		/// <summary>
		/// 执行SQL语句
		/// </summary>
		public string ExecuteSQL( string _sql )
		{
			try
			{
				MainDAC.ExecuteSql( _sql );
				// An empty string means success; on failure the exception message is returned
				// instead of thrown.
				return "";
			}
			catch( Exception ex )
			{
				return ex.Message;
			}
		}

		/// <param name="tabName">表</param>
		/// <param name="displycol">列名</param>
		/// <param name="whereSQL">条件</param>
		/// <param name="orderSQL">排序</param>
		public DataSet GetTabDate_List(string tabName , string displycol, string whereSQL , string orderSQL )
		{
			try{
				SqlParameter[] parameters = { 
					new SqlParameter( "@tabName" , SqlDbType.VarChar,50) , 
					new SqlParameter( "@displycol", SqlDbType.VarChar,500) , 
					new SqlParameter( "@whereSQL", SqlDbType.VarChar) , 
					new SqlParameter( "@orderSQL", SqlDbType.VarChar,200) }; 			
 				parameters[0].Value = tabName;			
 				parameters[1].Value = displycol;			
 				parameters[2].Value = whereSQL;			
 				parameters[3].Value = orderSQL;			
				// Any exception yields null rather than an empty DataSet, so callers must check
				// for null before reading Tables.
				return MainDAC.RunProcedure("UP_Sys_GetTabDate_List" , parameters , "ds" );
			}
			catch 
			{
				return null;
			}
		}

		public DataSet GetOnePage_List( string tabName , string keycol, string displycol, string whereSQL , string orderSQL , int pageSize , int pageIndex)
		{
			try{
				SqlParameter[] parameters = { 
					new SqlParameter( "@select_list" , SqlDbType.VarChar, 500) , 
					new SqlParameter( "@table_name", SqlDbType.VarChar,100) , 
					new SqlParameter( "@where", SqlDbType.VarChar,1000) , 
					new SqlParameter( "@primary_key", SqlDbType.VarChar, 100) , 
					new SqlParameter( "@order_by", SqlDbType.VarChar, 100) , 
					new SqlParameter( "@page_size", SqlDbType.Int, 4) , 
					new SqlParameter( "@page_index", SqlDbType.Int, 4) }; 			
				parameters[0].Value = displycol;			
				parameters[1].Value = tabName;			
				parameters[2].Value = whereSQL;			
				parameters[3].Value = keycol;			
				parameters[4].Value = orderSQL;			
				parameters[5].Value = pageSize;			
				parameters[6].Value = pageIndex;
				return MainDAC.RunProcedure("UP_Common_GetOnePageInfo", parameters , "ds" );
			}
			catch 
			{
				return null;
			}
		}

		public DataSet GetNotice(  )
		{
			SqlParameter[] parameters = { 
			};
			// Runs with an empty parameter array and no try/catch, so database errors reach the
			// caller.
			return MainDAC.RunProcedure("UP_Web_GetNotice", parameters , "ds" );
		}


		/// <summary>
		/// 单发服务
		/// </summary>
		public DataSet GetServerInfo( string _user_id , string _pwd , int _clsid )
		{
			SqlParameter[] parameters = { 
			};
			return MainDAC.RunProcedure("UP_Fax_GetSingleSendServer", parameters , "ds" );
		}
		#endregion
	}
}
