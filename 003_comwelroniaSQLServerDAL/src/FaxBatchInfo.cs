using System;
using System.Data;
using System.Data.SqlClient;
using com.welronia.SQLServerDAL;
using com.welronia.IDAL;
namespace com.welronia.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:FaxBatchInfo
    /// </summary>
    public class FaxBatchInfo : com.welronia.IDAL.IFaxBatchInfo
    {
        public FaxBatchInfo()
        { }

        #region 批任务

        /// <summary>
        /// 增加一条数据
        /// </summary>
        public int Add(com.welronia.Model.FaxBatchInfo model)
        {
            // VarChar 15 fits a dotted IPv4 address at most, as in 255.255.255.255.
            SqlParameter[] parameters = {
					new SqlParameter("@BatchNo", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@TotalNum", SqlDbType.Int,4),
					new SqlParameter("@ServerIP", SqlDbType.VarChar,15),
					new SqlParameter("@TName", SqlDbType.VarChar,20),
                    new SqlParameter("@AddrID",SqlDbType.Int)
                                    };
            parameters[0].Value = model.BatchNo;
            parameters[1].Value = model.User_ID;
            parameters[2].Value = model.TotalNum;
            parameters[3].Value = model.ServerIP;
            parameters[4].Value = model.TName;
            parameters[5].Value = model.AddrID;

            return MultiDAC.RunProcedure("UP_Fax_Batch_Logs_ADD", parameters, out _);
        }
        #endregion

        #region 批任务

        /// <summary>
        /// 生成新的批次号
        /// </summary>
        public string CreateNewBatchNo(string user_id, int clsid)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@BatchNo", SqlDbType.VarChar,50)
                };
           
            parameters[0].Value = clsid;
            // The procedure writes the new number into this output parameter. The 50-character
            // size caps what can come back.
            parameters[1].Direction = ParameterDirection.Output;
            try
            {
                MainDAC.RunProcedure("UP_Sys_Common_Code_Get_New", parameters, out _);
                // If the procedure leaves the output as DBNull, this cast throws, and the catch
                // below passes that exception on to the caller.
                return (string)parameters[1].Value;
            }
            catch (Exception)
            {
                // Failures are passed on to the caller as exceptions, so a returned string is
                // always a batch number.
                throw;
            }
        }
        #endregion
    }
}
