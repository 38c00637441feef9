/*
 * Reads and writes agent charge log records, each through its own stored procedure called with
 * MainDAC.RunProcedure. Add and Update copy a model's fields into a positional SqlParameter array.
 * Delete and GetModel take only a GUID. GetModel turns the first returned row back into a model.
 * The class holds no state, so each call stands alone and the calls can be made in any order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using com.welronia.IDAL;
using com.welronia.SQLServerDAL;
using com.welronia.Model;
namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:SysUserAgentChargeLog
	/// </summary>
    public class SysUserAgentChargeLog : ISysUserAgentChargeLog
	{
		
		/// <summary>
		/// 增加一条数据
		/// </summary>
        public string Add(com.welronia.Model.SysUserAgentChargeLog model)
		{
			// Each parameter's index must match the index assignments below, so inserting or
			// reordering one means renumbering every later assignment. Add does not send CrDate,
			// CheckMan or CheckDate, so the procedure must supply or omit those columns itself.
			SqlParameter[] parameters = {
					new SqlParameter("@GUID", SqlDbType.Char,36),
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Total_In_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Local_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Long_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Out_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Hire_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Msg_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_In_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Local_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Long_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Out_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Hire_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Msg_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Total_Value", SqlDbType.Int,4),
					new SqlParameter("@Pay_Model", SqlDbType.Int,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,400),
					new SqlParameter("@CrMan", SqlDbType.VarChar,20),
					new SqlParameter("@Sts", SqlDbType.Int,4)};
			// The ID and the totals are sent as they are on the model; nothing here checks that
			// the Real_* values add up to Real_Total_Value or that the Total_* values add up to
			// Total_Value.
			parameters[0].Value =model.GUID;
			parameters[1].Value =model.ID;
			parameters[2].Value = model.User_ID;
			parameters[3].Value = model.Total_In_Value;
			parameters[4].Value = model.Total_Local_Value;
			parameters[5].Value = model.Total_Long_Value;
			parameters[6].Value = model.Total_Out_Value;
			parameters[7].Value = model.Total_Hire_Value;
			parameters[8].Value = model.Total_Msg_Value;
			parameters[9].Value = model.Total_Value;
			parameters[10].Value = model.Real_In_Value;
			parameters[11].Value = model.Real_Local_Value;
			parameters[12].Value = model.Real_Long_Value;
			parameters[13].Value = model.Real_Out_Value;
			parameters[14].Value = model.Real_Hire_Value;
			parameters[15].Value = model.Real_Msg_Value;
			parameters[16].Value = model.Real_Total_Value;
			parameters[17].Value = model.Pay_Model;
			parameters[18].Value = model.Remark;
			parameters[19].Value = model.CrMan;
			parameters[20].Value = model.Sts;
            // Both the procedure's int result and the out value are discarded, so a failed insert
            // only shows up if RunProcedure throws.
            MainDAC.RunProcedure("UP_Sys_User_AgentCharge_Log_ADD", parameters, out _);
            // Returns what @GUID holds after the call, not a row count. Unless RunProcedure
            // changes that parameter, this is just model.GUID, and a null GUID gives null here.
            return (string)parameters[0].Value;
		}
		/// <summary>
        /// 更新一条数据
		/// </summary>
        public int Update(com.welronia.Model.SysUserAgentChargeLog model)
		{
			// Update sends 24 parameters, including CrDate, CheckMan and CheckDate, which Add
			// leaves out. Any model field the caller did not fill in is sent as its default and
			// may overwrite stored data.
			SqlParameter[] parameters = {
					new SqlParameter("@GUID", SqlDbType.Char,36),
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Total_In_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Local_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Long_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Out_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Hire_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Msg_Value", SqlDbType.Int,4),
					new SqlParameter("@Total_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_In_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Local_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Long_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Out_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Hire_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Msg_Value", SqlDbType.Int,4),
					new SqlParameter("@Real_Total_Value", SqlDbType.Int,4),
					new SqlParameter("@Pay_Model", SqlDbType.Int,4),
					new SqlParameter("@Remark", SqlDbType.VarChar,400),
					new SqlParameter("@CrMan", SqlDbType.VarChar,20),
					new SqlParameter("@CrDate", SqlDbType.DateTime),
					new SqlParameter("@CheckMan", SqlDbType.VarChar,20),
					new SqlParameter("@CheckDate", SqlDbType.DateTime),
					new SqlParameter("@Sts", SqlDbType.Int,4)};
			parameters[0].Value = model.GUID;
			parameters[1].Value = model.ID;
			parameters[2].Value = model.User_ID;
			parameters[3].Value = model.Total_In_Value;
			parameters[4].Value = model.Total_Local_Value;
			parameters[5].Value = model.Total_Long_Value;
			parameters[6].Value = model.Total_Out_Value;
			parameters[7].Value = model.Total_Hire_Value;
			parameters[8].Value = model.Total_Msg_Value;
			parameters[9].Value = model.Total_Value;
			parameters[10].Value = model.Real_In_Value;
			parameters[11].Value = model.Real_Local_Value;
			parameters[12].Value = model.Real_Long_Value;
			parameters[13].Value = model.Real_Out_Value;
			parameters[14].Value = model.Real_Hire_Value;
			parameters[15].Value = model.Real_Msg_Value;
			parameters[16].Value = model.Real_Total_Value;
			parameters[17].Value = model.Pay_Model;
			parameters[18].Value = model.Remark;
			parameters[19].Value = model.CrMan;
			// CrDate and CheckDate go out as whatever DateTime the model holds, so a model not
			// loaded through GetModel can carry an unset date.
			parameters[20].Value = model.CrDate;
			parameters[21].Value = model.CheckMan;
			parameters[22].Value = model.CheckDate;
			parameters[23].Value = model.Sts;

            // The int from RunProcedure is passed straight back, and the caller decides what a
            // given value means.
            return MainDAC.RunProcedure("UP_Sys_User_AgentCharge_Log_Update", parameters, out _);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
        public int Delete(string GUID)
		{
			// No size is given for this VarChar parameter, so SqlClient infers it from the length
			// of the GUID string that is passed.
			SqlParameter[] parameters = { new SqlParameter("@GUID", SqlDbType.VarChar) };
			parameters[0].Value =GUID;

            return MainDAC.RunProcedure("UP_Sys_User_AgentCharge_Log_Delete", parameters, out _);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
        public com.welronia.Model.SysUserAgentChargeLog GetModel(string GUID)
		{
			// This is built the same way as in Delete, with the size taken from the argument.
			SqlParameter[] parameters = {
					new SqlParameter("@GUID", SqlDbType.VarChar)};
			parameters[0].Value = GUID;

            com.welronia.Model.SysUserAgentChargeLog model = new com.welronia.Model.SysUserAgentChargeLog();
			// This overload returns a DataSet whose result table is named "ds". Only Tables[0] and
			// its first row are read, so any extra rows are ignored.
			DataSet ds = MainDAC.RunProcedure("UP_Sys_User_AgentCharge_Log_GetModel", parameters, "ds");
			// GUID is taken from the argument, not from the row. The model therefore carries
			// exactly the key the caller asked for, even if the column's stored form differs, for
			// example by padding.
			model.GUID = GUID;
			// When there are zero rows, the method falls through to return null rather than a
			// half-filled model.
			if(ds.Tables[0].Rows.Count>0)
			{
				// A SQL NULL comes back as DBNull, and its ToString() is an empty string, so NULL
				// columns skip the parse and keep the model's default. For example, if ID is NULL,
				// the check sees "" and model.ID is left at its default. A non-numeric string
				// would make int.Parse throw.
				if(ds.Tables[0].Rows[0]["ID"].ToString()!="")
				{
					model.ID=int.Parse(ds.Tables[0].Rows[0]["ID"].ToString());
				}
				// String columns are copied without a check, so a NULL User_ID becomes "" rather
				// than null.
				model.User_ID=ds.Tables[0].Rows[0]["User_ID"].ToString();
				if(ds.Tables[0].Rows[0]["Total_In_Value"].ToString()!="")
				{
					model.Total_In_Value=int.Parse(ds.Tables[0].Rows[0]["Total_In_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Total_Local_Value"].ToString()!="")
				{
					model.Total_Local_Value=int.Parse(ds.Tables[0].Rows[0]["Total_Local_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Total_Long_Value"].ToString()!="")
				{
					model.Total_Long_Value=int.Parse(ds.Tables[0].Rows[0]["Total_Long_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Total_Out_Value"].ToString()!="")
				{
					model.Total_Out_Value=int.Parse(ds.Tables[0].Rows[0]["Total_Out_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Total_Hire_Value"].ToString()!="")
				{
					model.Total_Hire_Value=int.Parse(ds.Tables[0].Rows[0]["Total_Hire_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Total_Msg_Value"].ToString()!="")
				{
					model.Total_Msg_Value=int.Parse(ds.Tables[0].Rows[0]["Total_Msg_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Total_Value"].ToString()!="")
				{
					model.Total_Value=int.Parse(ds.Tables[0].Rows[0]["Total_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_In_Value"].ToString()!="")
				{
					model.Real_In_Value=int.Parse(ds.Tables[0].Rows[0]["Real_In_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_Local_Value"].ToString()!="")
				{
					model.Real_Local_Value=int.Parse(ds.Tables[0].Rows[0]["Real_Local_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_Long_Value"].ToString()!="")
				{
					model.Real_Long_Value=int.Parse(ds.Tables[0].Rows[0]["Real_Long_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_Out_Value"].ToString()!="")
				{
					model.Real_Out_Value=int.Parse(ds.Tables[0].Rows[0]["Real_Out_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_Hire_Value"].ToString()!="")
				{
					model.Real_Hire_Value=int.Parse(ds.Tables[0].Rows[0]["Real_Hire_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_Msg_Value"].ToString()!="")
				{
					model.Real_Msg_Value=int.Parse(ds.Tables[0].Rows[0]["Real_Msg_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Real_Total_Value"].ToString()!="")
				{
					model.Real_Total_Value=int.Parse(ds.Tables[0].Rows[0]["Real_Total_Value"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Pay_Model"].ToString()!="")
				{
					model.Pay_Model=int.Parse(ds.Tables[0].Rows[0]["Pay_Model"].ToString());
				}
				model.Remark=ds.Tables[0].Rows[0]["Remark"].ToString();
				model.CrMan=ds.Tables[0].Rows[0]["CrMan"].ToString();
				if(ds.Tables[0].Rows[0]["CrDate"].ToString()!="")
				{
					// The date is turned into text and parsed back under the current culture. This
					// round trip works as long as the ToString and Parse calls run under the same
					// culture settings.
					model.CrDate=DateTime.Parse(ds.Tables[0].Rows[0]["CrDate"].ToString());
				}
				// As with User_ID, a NULL CheckMan becomes "", so callers cannot tell a missing
				// value from an empty one.
				model.CheckMan=ds.Tables[0].Rows[0]["CheckMan"].ToString();
				if(ds.Tables[0].Rows[0]["CheckDate"].ToString()!="")
				{
					model.CheckDate=DateTime.Parse(ds.Tables[0].Rows[0]["CheckDate"].ToString());
				}
				if(ds.Tables[0].Rows[0]["Sts"].ToString()!="")
				{
					// Sts is handled last and follows the same NULL-skip rule as the other int
					// columns.
					model.Sts=int.Parse(ds.Tables[0].Rows[0]["Sts"].ToString());
				}
                // The model is returned only after every column has been read. A column missing
                // from the result set would make the indexer throw before this point.
                return model;
			}
			else
			{
				// Callers must check for null before using the result, because a GUID with no
				// match does not throw an exception.
				return null;
			}
		}
	}
}
