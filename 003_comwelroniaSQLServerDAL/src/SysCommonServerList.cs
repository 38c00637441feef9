/*
 * Reads and writes server-list records through MainDAC stored procedures, with one positional
 * SqlParameter array per call. Add and Update send the same 18 fields in the same order, and
 * Delete sends only the ServerID. GetModel turns the first returned row back into a model or
 * returns null. Add returns the value of its ServerID parameter, while Update and Delete return
 * whatever MainDAC.RunProcedure returns.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using com.welronia.Model;
namespace com.welronia.SQLServerDAL
{
    /// <summary>
    /// 数据访问类:SysCommonServerList
    /// </summary>
    public class SysCommonServerList : com.welronia.IDAL.ISysCommonServerList
    {
        public SysCommonServerList()
        { }
        #region  BasicMethod
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public int Add(string _user_id, string _pwd, com.welronia.Model.SysCommonServerList model)
        {
            // Index order here is the contract for the assignments below. Update repeats this
            // exact list, so the two must be kept in step when a column changes.
            SqlParameter[] parameters = {
					new SqlParameter("@ServerID", SqlDbType.Int,4),
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@Priority", SqlDbType.Int,4),
					new SqlParameter("@ServerName", SqlDbType.VarChar,50),
					new SqlParameter("@AppUrl", SqlDbType.VarChar,100),
					new SqlParameter("@ServerIP", SqlDbType.VarChar,50),
					new SqlParameter("@Counts", SqlDbType.Int,4),
					new SqlParameter("@ServerMaster", SqlDbType.VarChar,50),
					new SqlParameter("@Moblie", SqlDbType.VarChar,50),
					new SqlParameter("@Email", SqlDbType.VarChar,50),
					new SqlParameter("@SouServer", SqlDbType.VarChar,50),
					new SqlParameter("@SouFile", SqlDbType.VarChar,50),
					new SqlParameter("@DesServer", SqlDbType.VarChar,50),
					new SqlParameter("@DesFile", SqlDbType.VarChar,50),
					new SqlParameter("@FileTranType", SqlDbType.Int,4),
					new SqlParameter("@LastDate", SqlDbType.DateTime),
					new SqlParameter("@Descript", SqlDbType.VarChar,50),
					new SqlParameter("@Sts", SqlDbType.Int,4)};
            parameters[0].Value = model.ServerID;
            parameters[1].Value = model.ClsID;
            parameters[2].Value = model.Priority;
            parameters[3].Value = model.ServerName;
            parameters[4].Value = model.AppUrl;
            parameters[5].Value = model.ServerIP;
            parameters[6].Value = model.Counts;
            parameters[7].Value = model.ServerMaster;
            parameters[8].Value = model.Moblie;
            parameters[9].Value = model.Email;
            parameters[10].Value = model.SouServer;
            parameters[11].Value = model.SouFile;
            parameters[12].Value = model.DesServer;
            parameters[13].Value = model.DesFile;
            parameters[14].Value = model.FileTranType;
            parameters[15].Value = model.LastDate;
            parameters[16].Value = model.Descript;
            parameters[17].Value = model.Sts;

            // @ServerID keeps its default input direction, so the value read back on the next line
            // is the ServerID taken from the model, not a key produced by the procedure.
            MainDAC.RunProcedure("UP_Sys_Common_ServerList_ADD", parameters, out int result);
            // The cast works only if the value stored from model.ServerID is a non-null int.
            return (int)parameters[0].Value;
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public int Update(string _user_id, string _pwd, com.welronia.Model.SysCommonServerList model)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@ServerID", SqlDbType.Int,4),
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@Priority", SqlDbType.Int,4),
					new SqlParameter("@ServerName", SqlDbType.VarChar,50),
					new SqlParameter("@AppUrl", SqlDbType.VarChar,100),
					new SqlParameter("@ServerIP", SqlDbType.VarChar,50),
					new SqlParameter("@Counts", SqlDbType.Int,4),
					new SqlParameter("@ServerMaster", SqlDbType.VarChar,50),
					new SqlParameter("@Moblie", SqlDbType.VarChar,50),
					new SqlParameter("@Email", SqlDbType.VarChar,50),
					new SqlParameter("@SouServer", SqlDbType.VarChar,50),
					new SqlParameter("@SouFile", SqlDbType.VarChar,50),
					new SqlParameter("@DesServer", SqlDbType.VarChar,50),
					new SqlParameter("@DesFile", SqlDbType.VarChar,50),
					new SqlParameter("@FileTranType", SqlDbType.Int,4),
					new SqlParameter("@LastDate", SqlDbType.DateTime),
					new SqlParameter("@Descript", SqlDbType.VarChar,50),
					new SqlParameter("@Sts", SqlDbType.Int,4)};
            // All 18 values are taken from the model as it stands and sent on every update.
            parameters[0].Value = model.ServerID;
            parameters[1].Value = model.ClsID;
            parameters[2].Value = model.Priority;
            parameters[3].Value = model.ServerName;
            parameters[4].Value = model.AppUrl;
            parameters[5].Value = model.ServerIP;
            parameters[6].Value = model.Counts;
            parameters[7].Value = model.ServerMaster;
            parameters[8].Value = model.Moblie;
            parameters[9].Value = model.Email;
            parameters[10].Value = model.SouServer;
            parameters[11].Value = model.SouFile;
            parameters[12].Value = model.DesServer;
            parameters[13].Value = model.DesFile;
            parameters[14].Value = model.FileTranType;
            parameters[15].Value = model.LastDate;
            parameters[16].Value = model.Descript;
            parameters[17].Value = model.Sts;

            // Returns MainDAC.RunProcedure's own result; the out value is dropped.
            return MainDAC.RunProcedure("UP_Sys_Common_ServerList_Update", parameters, out int result);
        }
        /// <summary>
        /// 删除一条数据
        /// </summary>
        public int Delete(string _user_id, string _pwd, int ServerID)
        {

            SqlParameter[] parameters = {
					new SqlParameter("@ServerID", SqlDbType.Int,4)			};
            parameters[0].Value = ServerID;

            // Same result handling as Update: the procedure run's return value is passed back and
            // the out value is dropped.
            return MainDAC.RunProcedure("UP_Sys_Common_ServerList_Delete", parameters, out int result);
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public com.welronia.Model.SysCommonServerList GetModel(int ServerID)
        {

            SqlParameter[] parameters = {
					new SqlParameter("@ServerID", SqlDbType.Int,4)			};
            parameters[0].Value = ServerID;

            com.welronia.Model.SysCommonServerList model = new com.welronia.Model.SysCommonServerList();
            // Only Tables[0] is read; a procedure that returns no result set makes this indexing
            // throw.
            DataSet ds = MainDAC.RunProcedure("UP_Sys_Common_ServerList_GetModel", parameters, "ds");
            // ServerID is filled from the argument, not from the row, and the object is thrown
            // away if no row is found.
            model.ServerID = ServerID;
            if (ds.Tables[0].Rows.Count > 0)
            {
                // Numeric columns are parsed only when non-empty: a NULL ClsID gives "" and the
                // model keeps its default, while non-numeric text makes int.Parse throw
                // FormatException.
                if (ds.Tables[0].Rows[0]["ClsID"].ToString() != "")
                {
                    model.ClsID = int.Parse(ds.Tables[0].Rows[0]["ClsID"].ToString());
                }
                if (ds.Tables[0].Rows[0]["Priority"].ToString() != "")
                {
                    model.Priority = int.Parse(ds.Tables[0].Rows[0]["Priority"].ToString());
                }
                model.ServerName = ds.Tables[0].Rows[0]["ServerName"].ToString();
                model.AppUrl = ds.Tables[0].Rows[0]["AppUrl"].ToString();
                model.ServerIP = ds.Tables[0].Rows[0]["ServerIP"].ToString();
                if (ds.Tables[0].Rows[0]["Counts"].ToString() != "")
                {
                    model.Counts = int.Parse(ds.Tables[0].Rows[0]["Counts"].ToString());
                }
                model.ServerMaster = ds.Tables[0].Rows[0]["ServerMaster"].ToString();
                model.Moblie = ds.Tables[0].Rows[0]["Moblie"].ToString();
                model.Email = ds.Tables[0].Rows[0]["Email"].ToString();
                model.SouServer = ds.Tables[0].Rows[0]["SouServer"].ToString();
                model.SouFile = ds.Tables[0].Rows[0]["SouFile"].ToString();
                model.DesServer = ds.Tables[0].Rows[0]["DesServer"].ToString();
                model.DesFile = ds.Tables[0].Rows[0]["DesFile"].ToString();
                if (ds.Tables[0].Rows[0]["FileTranType"].ToString() != "")
                {
                    model.FileTranType = int.Parse(ds.Tables[0].Rows[0]["FileTranType"].ToString());
                }
                if (ds.Tables[0].Rows[0]["LastDate"].ToString() != "")
                {
                    // If the column holds a DateTime, it is rebuilt from its default string form:
                    // ToString drops fractions of a second and DateTime.Parse reads with the
                    // current culture, so a stored 10:15:30.250 comes back as 10:15:30.
                    model.LastDate = DateTime.Parse(ds.Tables[0].Rows[0]["LastDate"].ToString());
                }
                model.Descript = ds.Tables[0].Rows[0]["Descript"].ToString();
                if (ds.Tables[0].Rows[0]["Sts"].ToString() != "")
                {
                    model.Sts = int.Parse(ds.Tables[0].Rows[0]["Sts"].ToString());
                }
                return model;
            }
            else
            {
                // A ServerID with no matching row yields null, so callers must check before using
                // the result.
                return null;
            }
        }
        #endregion  BasicMethod
    }
}
