/*
 * Reads and writes rows of the Sys_Common_Code table through stored procedures, each operation
 * building a SqlParameter array and handing it to MainDAC.RunProcedure. Add and Update send the
 * same ten parameters in the same order. GetModel and both GetList overloads use the overload that
 * returns a DataSet, and GetModel reads only the first row of its first table.
 */
using System.Data;
using System.Data.SqlClient;
using com.welronia.IDAL;
namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SysCommonCode
	/// </summary>
	public class SysCommonCode:com.welronia.IDAL.ISysCommonCode
	{
		public SysCommonCode()
		{}
		#region  BasicMethod

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public int  Add(com.welronia.Model.SysCommonCode model)
		{
			
			// Values are assigned by array index below, so a new parameter must be added to this
			// array and to the index assignments in matching positions.
			SqlParameter[] parameters = {
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@Cyc", SqlDbType.VarChar,20),
					new SqlParameter("@Name", SqlDbType.VarChar,100),
					new SqlParameter("@ModelA", SqlDbType.Int,4),
					new SqlParameter("@ModelB", SqlDbType.Int,4),
					new SqlParameter("@IVal", SqlDbType.Int,4),
					new SqlParameter("@SVal", SqlDbType.VarChar,50),
					new SqlParameter("@Prefix", SqlDbType.VarChar,10),
					new SqlParameter("@IsNew", SqlDbType.Int,4),
					new SqlParameter("@IsPrefix", SqlDbType.Int,4)};
			parameters[0].Value = model.ClsID;
			parameters[1].Value = model.Cyc;
			parameters[2].Value = model.Name;
			parameters[3].Value = model.ModelA;
			parameters[4].Value = model.ModelB;
			parameters[5].Value = model.IVal;
			parameters[6].Value = model.SVal;
			parameters[7].Value = model.Prefix;
			parameters[8].Value = model.IsNew;
			parameters[9].Value = model.IsPrefix;

            // The second result of RunProcedure is discarded; only the parameter array is read
            // afterwards.
            MainDAC.RunProcedure("UP_Sys_Common_Code_ADD", parameters, out _);
            return (int)parameters[0].Value;
		}
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(com.welronia.Model.SysCommonCode model)
		{
			// Same layout and order as Add, so any column change must be made in both methods.
			SqlParameter[] parameters = {
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@Cyc", SqlDbType.VarChar,20),
					new SqlParameter("@Name", SqlDbType.VarChar,100),
					new SqlParameter("@ModelA", SqlDbType.Int,4),
					new SqlParameter("@ModelB", SqlDbType.Int,4),
					new SqlParameter("@IVal", SqlDbType.Int,4),
					new SqlParameter("@SVal", SqlDbType.VarChar,50),
					new SqlParameter("@Prefix", SqlDbType.VarChar,10),
					new SqlParameter("@IsNew", SqlDbType.Int,4),
					new SqlParameter("@IsPrefix", SqlDbType.Int,4)};
			parameters[0].Value = model.ClsID;
			parameters[1].Value = model.Cyc;
			parameters[2].Value = model.Name;
			parameters[3].Value = model.ModelA;
			parameters[4].Value = model.ModelB;
			parameters[5].Value = model.IVal;
			parameters[6].Value = model.SVal;
			parameters[7].Value = model.Prefix;
			parameters[8].Value = model.IsNew;
			parameters[9].Value = model.IsPrefix;

            MainDAC.RunProcedure("UP_Sys_Common_Code_Update", parameters, out _);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(int ClsID)
		{
			// Only the integer ClsID is sent; the procedure receives no other column.
			SqlParameter[] parameters = {
					new SqlParameter("@ClsID", SqlDbType.Int,4)};
			parameters[0].Value = ClsID;

            MainDAC.RunProcedure("UP_Sys_Common_Code_Delete", parameters, out _);
		}

		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public com.welronia.Model.SysCommonCode GetModel(int ClsID)
		{
			
			SqlParameter[] parameters = {
					new SqlParameter("@ClsID", SqlDbType.Int,4)			};
			parameters[0].Value = ClsID;


			com.welronia.Model.SysCommonCode model=new com.welronia.Model.SysCommonCode();
             // The string argument names the DataSet; the row data is always read from Tables[0].
             DataSet ds = MainDAC.RunProcedure("UP_Sys_Common_Code_GetModel", parameters, "ds");

			// ClsID is copied from the argument rather than read from the row, but the model is
			// only returned when a row exists.
			model.ClsID=ClsID;
			// An empty result yields null, not a partly filled model, so callers must check for
			// null.
			if(ds.Tables[0].Rows.Count>0)
			{
																																				// For text columns, a DBNull value becomes an empty
																																				// string through ToString rather than null.
																																				model.Cyc= ds.Tables[0].Rows[0]["Cyc"].ToString();
																model.Name= ds.Tables[0].Rows[0]["Name"].ToString();
																// A DBNull integer column turns into an empty
																// string, so the property keeps the model's default;
																// a non-numeric value would make int.Parse throw
																// FormatException.
																if(ds.Tables[0].Rows[0]["ModelA"].ToString()!="")
				{
					model.ModelA=int.Parse(ds.Tables[0].Rows[0]["ModelA"].ToString());
				}
																if(ds.Tables[0].Rows[0]["ModelB"].ToString()!="")
				{
					model.ModelB=int.Parse(ds.Tables[0].Rows[0]["ModelB"].ToString());
				}
																if(ds.Tables[0].Rows[0]["IVal"].ToString()!="")
				{
					model.IVal=int.Parse(ds.Tables[0].Rows[0]["IVal"].ToString());
				}
																model.SVal= ds.Tables[0].Rows[0]["SVal"].ToString();
																model.Prefix= ds.Tables[0].Rows[0]["Prefix"].ToString();
																if(ds.Tables[0].Rows[0]["IsNew"].ToString()!="")
				{
					model.IsNew=int.Parse(ds.Tables[0].Rows[0]["IsNew"].ToString());
				}
																if(ds.Tables[0].Rows[0]["IsPrefix"].ToString()!="")
				{
					model.IsPrefix=int.Parse(ds.Tables[0].Rows[0]["IsPrefix"].ToString());
				}
																
				return model;
			}
			else
			{
				return null;
			}
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList()
		{
			// An empty parameter array is passed, so the procedure runs with no filter.
			SqlParameter[] parameters = { };
            return MainDAC.RunProcedure("UP_Sys_Common_Code_GetList", parameters, "ds");
		}

        /// <summary>
        /// 分页获取数据列表
        /// </summary>
        public DataSet GetList(int PageSize, int PageIndex, string strWhere)
        {
            // The paging procedure takes the table and key column by name, so the same procedure
            // can serve other tables.
            SqlParameter[] parameters ={
					new SqlParameter("@tblName",SqlDbType.VarChar,255),
					new SqlParameter("@fldName",SqlDbType.VarChar,255),
					new SqlParameter("@PageSize",SqlDbType.Int),
					new SqlParameter("@PageIndex",SqlDbType.Int),
					new SqlParameter("@IsReCount",SqlDbType.Bit),
					new SqlParameter("@OrderType",SqlDbType.Bit),
					new SqlParameter("@strWhere",SqlDbType.VarChar,1000),
					};
            // Table and key column are fixed here; only page size, page index and filter come from
            // the caller.
            parameters[0].Value = "Sys_Common_Code";
            parameters[1].Value = "ClsID";
            parameters[2].Value = PageSize;
            parameters[3].Value = PageIndex;
            // Both bit flags are always sent as 0 from this method.
            parameters[4].Value = 0;
            parameters[5].Value = 0;
            // strWhere is passed unchanged as text, and the parameter size caps it at 1000
            // characters.
            parameters[6].Value = strWhere;

            return MainDAC.RunProcedure("UP_GetRecordByPage", parameters, "ds");
        }

        #endregion  BasicMethod
    }
}
