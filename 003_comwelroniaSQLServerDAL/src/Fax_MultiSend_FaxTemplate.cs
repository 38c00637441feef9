/*
 * Maps Fax_MultiSend_FaxTemplate model objects to and from stored procedures through MultiDAC,
 * building a positional SqlParameter array for each call. Add first loads the submitting user
 * through the Sys_User data-access object and takes the caller number and send voice from that
 * user. It then reads the new ID back from an output parameter. BatchAdd passes only a batch
 * number to a procedure that works from that batch. Update, Delete, GetModel and both GetList
 * overloads go through the sendfax_multi procedures and table, and GetModel turns the first
 * returned row back into a model or returns null.
 */
using System.Data;
using System.Data.SqlClient;
using com.welronia.Model;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Fax_MultiSend_FaxTemplate
	/// </summary>
	public class Fax_MultiSend_FaxTemplate : com.welronia.IDAL.IFax_MultiSend_FaxTemplate
	{
        /// <summary>
        /// Only Add reads this field, and Add first replaces it with the user loaded for that
        /// call's USER_ID, so the instance made in the constructor is never read; after Add it
        /// holds the last user looked up.
        /// </summary>
        com.welronia.Model.Sys_User userModel = null;
        /// <summary>
        /// Resolves to the data-access Sys_User in this namespace, not the model class of the same
        /// name, because the enclosing namespace is searched before the using directive; Add calls
        /// its GetModel.
        /// </summary>
        Sys_User userDal = null;
        /// <summary>
        /// Creates both helpers once per instance, so every Add on the same object reuses one
        /// userDal.
        /// </summary>
        public Fax_MultiSend_FaxTemplate()
		{
            userModel = new com.welronia.Model.Sys_User();
            userDal = new SQLServerDAL.Sys_User();
		}
        #region  BasicMethod



        /// <summary>
        /// 增加一条数据
        /// </summary>
        public int Add(com.welronia.Model.Fax_MultiSend_FaxTemplate model)
        {

            // Each parameters[n] assignment below relies on this exact order. @ID at index 0 is
            // made an output so the procedure can hand back the new key. Insert has no slot for
            // FAX_NUM, RECEIVER, TO_COMPANY, REMOTE_FILE or SUBMIT_TIME.
            SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@USER_ID", SqlDbType.NVarChar),
					new SqlParameter("@FAX_FILE", SqlDbType.NVarChar),
					new SqlParameter("@USER_FILE", SqlDbType.NVarChar),
					new SqlParameter("@CALLER_NUM", SqlDbType.NVarChar),
					new SqlParameter("@SEND_STATUS", SqlDbType.Int,4),
					new SqlParameter("@REMOTE_CSID", SqlDbType.NVarChar),
					new SqlParameter("@SENDER", SqlDbType.NVarChar),
					new SqlParameter("@FROM_COMPANY", SqlDbType.NVarChar,30),
					new SqlParameter("@RESEND_TIMES", SqlDbType.Int,4),
					new SqlParameter("@RESEND_DELAY", SqlDbType.Int,4),
					new SqlParameter("@LOCAL_CSID", SqlDbType.NVarChar),
					new SqlParameter("@APPROVAL", SqlDbType.NVarChar),
					new SqlParameter("@PRIORITY", SqlDbType.Int,4),
					new SqlParameter("@MULTI_SEND", SqlDbType.Int,4),
					new SqlParameter("@PAGE_HEAD", SqlDbType.Int,4),
					new SqlParameter("@SEND_VOICE", SqlDbType.NVarChar),
					new SqlParameter("@SEND_REMOTE", SqlDbType.Int,4),
					new SqlParameter("@SENDSERVERNAME", SqlDbType.NVarChar),
					new SqlParameter("@MOBILE_NUM", SqlDbType.NVarChar),
					new SqlParameter("@REMARK1", SqlDbType.NVarChar),
					new SqlParameter("@REMARK2", SqlDbType.NVarChar),
					new SqlParameter("@addflag", SqlDbType.Int,4),
					new SqlParameter("@AddrID", SqlDbType.Int,4),
                    new SqlParameter("@BatchNo", SqlDbType.NVarChar),
                    new SqlParameter("@AppCode", SqlDbType.NVarChar),
                    new SqlParameter("@Send_Time",SqlDbType.VarChar)
                    

                                        };
            // Looked up before the parameters are filled because CALLER_NUM and SEND_VOICE are
            // taken from it. If GetModel returns null for an unknown USER_ID, the CALLER_NUM and
            // SEND_VOICE assignments below throw NullReferenceException.
            userModel = userDal.GetModel(model.USER_ID);
           parameters[0].Direction = ParameterDirection.Output;
            parameters[1].Value = model.USER_ID;
            parameters[2].Value = model.FAX_FILE;
            parameters[3].Value = model.USER_FILE;
            // The caller number comes from the user's LINE_NUM, so any CALLER_NUM or SEND_VOICE
            // set on the model is not sent by Add.
            parameters[4].Value = userModel.LINE_NUM;
            parameters[5].Value = model.SEND_STATUS;
            parameters[6].Value = model.REMOTE_CSID;
            parameters[7].Value = model.SENDER;
            parameters[8].Value = model.FROM_COMPANY;
            parameters[9].Value = model.RESEND_TIMES;
            parameters[10].Value = model.RESEND_DELAY;
            parameters[11].Value = model.LOCAL_CSID;
            parameters[12].Value = model.APPROVAL;
            parameters[13].Value = model.PRIORITY;
            parameters[14].Value = model.MULTI_SEND;
            parameters[15].Value = model.PAGE_HEAD;
            parameters[16].Value = userModel.SEND_VOICE; ;
            parameters[17].Value = model.SEND_REMOTE;
            parameters[18].Value = model.SENDSERVERNAME;
            parameters[19].Value = model.MOBILE_NUM;
            parameters[20].Value = model.REMARK1;
            parameters[21].Value = model.REMARK2;
            parameters[22].Value = model.addflag;
            parameters[23].Value = model.AddrID;
            parameters[24].Value = model.BatchNo;
            parameters[25].Value = model.AppCode;
            parameters[26].Value = model.SEND_TIME;
            // Both the procedure's return value and the out result are dropped; the only thing
            // taken from the call is @ID.
            MultiDAC.RunProcedure("UP_Fax_MultiSend_AddTemplate", parameters, out int result);
            // The cast needs the procedure to set @ID to an integer; an output left as DBNull
            // makes this cast throw InvalidCastException.
            return (int)parameters[0].Value;
        }

        /// <summary>
        /// 批量发传真 by batchno
        /// </summary>
        public int BatchAdd(com.welronia.Model.Fax_MultiSend_FaxTemplate model)
        {
            // Only BatchNo is sent, so the other fields of the model play no part in this call.
            SqlParameter[] parameters = { new SqlParameter("@BatchNo", SqlDbType.NVarChar) };
            parameters[0].Value = model.BatchNo;
            // Unlike Add, the result here is whatever MultiDAC.RunProcedure itself returns, not an
            // output parameter.
            return MultiDAC.RunProcedure("UP_Fax_MultiSend_DoCreateByBatchNo", parameters, out int result);
        }
        /// <summary>
        /// 更新一条数据
        /// </summary>
        public void Update(com.welronia.Model.Fax_MultiSend_FaxTemplate model)
		{
			// Index order is the contract for the assignments below. For example, @APPROVAL is
			// index 19 because @VIEW_STATUS sits at 18, and @PRIORITY is 28 after the eight unset
			// slots 20 to 27. @AGENT_MARK (34) and @FLAG (38) are also skipped.
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@USER_ID", SqlDbType.NVarChar),
					new SqlParameter("@FAX_FILE", SqlDbType.NVarChar),
					new SqlParameter("@USER_FILE", SqlDbType.NVarChar),
					new SqlParameter("@FAX_NUM", SqlDbType.NVarChar),
					new SqlParameter("@CALLER_NUM", SqlDbType.NVarChar),
					new SqlParameter("@SEND_STATUS", SqlDbType.Int,4),
					new SqlParameter("@REMOTE_CSID", SqlDbType.NVarChar),
					new SqlParameter("@REMOTE_FILE", SqlDbType.NVarChar),
					new SqlParameter("@SUBMIT_TIME", SqlDbType.NVarChar),
					new SqlParameter("@SEND_TIME", SqlDbType.NVarChar),
					new SqlParameter("@SENDER", SqlDbType.NVarChar),
					new SqlParameter("@RECEIVER", SqlDbType.NVarChar),
					new SqlParameter("@FROM_COMPANY", SqlDbType.NVarChar),
					new SqlParameter("@TO_COMPANY", SqlDbType.NVarChar),
					new SqlParameter("@RESEND_TIMES", SqlDbType.Int,4),
					new SqlParameter("@RESEND_DELAY", SqlDbType.Int,4),
					new SqlParameter("@LOCAL_CSID", SqlDbType.NVarChar),
					new SqlParameter("@VIEW_STATUS", SqlDbType.Int,4),
					new SqlParameter("@APPROVAL", SqlDbType.NVarChar),
					new SqlParameter("@DELETE_MARK", SqlDbType.TinyInt,1),
					new SqlParameter("@FAX_PAGES", SqlDbType.Int,4),
					new SqlParameter("@SENT_PAGES", SqlDbType.Int,4),
					new SqlParameter("@SECONDS", SqlDbType.Int,4),
					new SqlParameter("@MINUTES", SqlDbType.Int,4),
					new SqlParameter("@RATE", SqlDbType.Int,4),
					new SqlParameter("@USED_VALUE", SqlDbType.Int,4),
					new SqlParameter("@STATUS_CHANGE", SqlDbType.Int,4),
					new SqlParameter("@PRIORITY", SqlDbType.Int,4),
					new SqlParameter("@MULTI_SEND", SqlDbType.Int,4),
					new SqlParameter("@PAGE_HEAD", SqlDbType.Int,4),
					new SqlParameter("@SEND_VOICE", SqlDbType.NVarChar),
					new SqlParameter("@SEND_REMOTE", SqlDbType.Int,4),
					new SqlParameter("@SENDSERVERNAME", SqlDbType.NVarChar),
					new SqlParameter("@AGENT_MARK", SqlDbType.Int,4),
					new SqlParameter("@MOBILE_NUM", SqlDbType.NVarChar),
					new SqlParameter("@REMARK1", SqlDbType.NVarChar),
					new SqlParameter("@REMARK2", SqlDbType.NVarChar),
					new SqlParameter("@FLAG", SqlDbType.Int,4),
					new SqlParameter("@addflag", SqlDbType.Int,4),
					new SqlParameter("@AddrID", SqlDbType.Int,4),
					new SqlParameter("@DoKey", SqlDbType.VarChar,36)};
			// The model holds no view, delete, page, time, charge, agent or flag value: those
			// parameters stay unset, and the procedure keeps the row's own.
			parameters[0].Value = model.ID;
			parameters[1].Value = model.USER_ID;
			parameters[2].Value = model.FAX_FILE;
			parameters[3].Value = model.USER_FILE;
			parameters[4].Value = model.FAX_NUM;
			// Here CALLER_NUM comes straight from the model; unlike Add, there is no user lookup.
			parameters[5].Value = model.CALLER_NUM;
			parameters[6].Value = model.SEND_STATUS;
			parameters[7].Value = model.REMOTE_CSID;
			parameters[8].Value = model.REMOTE_FILE;
			parameters[9].Value = model.SUBMIT_TIME;
			parameters[10].Value = model.SEND_TIME;
			parameters[11].Value = model.SENDER;
			parameters[12].Value = model.RECEIVER;
			parameters[13].Value = model.FROM_COMPANY;
			parameters[14].Value = model.TO_COMPANY;
			parameters[15].Value = model.RESEND_TIMES;
			parameters[16].Value = model.RESEND_DELAY;
			parameters[17].Value = model.LOCAL_CSID;
			parameters[19].Value = model.APPROVAL;
			parameters[28].Value = model.PRIORITY;
			parameters[29].Value = model.MULTI_SEND;
			parameters[30].Value = model.PAGE_HEAD;
			parameters[31].Value = model.SEND_VOICE;
			parameters[32].Value = model.SEND_REMOTE;
			parameters[33].Value = model.SENDSERVERNAME;
			parameters[35].Value = model.MOBILE_NUM;
			parameters[36].Value = model.REMARK1;
			parameters[37].Value = model.REMARK2;
			parameters[39].Value = model.addflag;
			parameters[40].Value = model.AddrID;
			parameters[41].Value = model.DoKey;

			// Updates go through the sendfax_multi procedure while Add inserts through
			// UP_Fax_MultiSend_AddTemplate; the method returns nothing, so the caller gets no
			// count or status.
			MultiDAC.RunProcedure("UP_sendfax_multi_Update", parameters, out int result);
		}
		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(int ID)
		{
			
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4)			};
			// The row is picked by ID alone, and nothing from the procedure is passed back to the
			// caller.
			parameters[0].Value = ID;

			MultiDAC.RunProcedure("UP_sendfax_multi_Delete", parameters, out int result);
		}
		/// <summary>
		/// 得到一个对象实体
		/// </summary>
		public com.welronia.Model.Fax_MultiSend_FaxTemplate GetModel(int ID)
		{
			
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4)			};
			parameters[0].Value = ID;

			// ID is set before the row check, but this object is discarded when no row comes back,
			// because the method then returns null.
			com.welronia.Model.Fax_MultiSend_FaxTemplate model=new com.welronia.Model.Fax_MultiSend_FaxTemplate();
			// Only Tables[0] is read; if the procedure returns no result set at all, indexing
			// Tables[0] throws.
			DataSet ds= MultiDAC.RunProcedure("UP_sendfax_multi_GetModel", parameters, "ds");
			model.ID = ID;
			if(ds.Tables[0].Rows.Count>0)
			{
				// Text columns go through ToString, so a database NULL (DBNull) becomes an empty
				// string, not null.
				model.USER_ID=ds.Tables[0].Rows[0]["USER_ID"].ToString();
				model.FAX_FILE=ds.Tables[0].Rows[0]["FAX_FILE"].ToString();
				model.USER_FILE=ds.Tables[0].Rows[0]["USER_FILE"].ToString();
				model.FAX_NUM=ds.Tables[0].Rows[0]["FAX_NUM"].ToString();
				model.CALLER_NUM=ds.Tables[0].Rows[0]["CALLER_NUM"].ToString();
				// Integer columns are parsed only when non-empty: a NULL SEND_STATUS gives "", the
				// parse is skipped and the model keeps its default, while a non-numeric value
				// makes int.Parse throw FormatException.
				if(ds.Tables[0].Rows[0]["SEND_STATUS"].ToString()!="")
				{
					model.SEND_STATUS=int.Parse(ds.Tables[0].Rows[0]["SEND_STATUS"].ToString());
				}
				model.REMOTE_CSID=ds.Tables[0].Rows[0]["REMOTE_CSID"].ToString();
				model.REMOTE_FILE=ds.Tables[0].Rows[0]["REMOTE_FILE"].ToString();
				model.SUBMIT_TIME=ds.Tables[0].Rows[0]["SUBMIT_TIME"].ToString();
				model.SEND_TIME=ds.Tables[0].Rows[0]["SEND_TIME"].ToString();
				model.SENDER=ds.Tables[0].Rows[0]["SENDER"].ToString();
				model.RECEIVER=ds.Tables[0].Rows[0]["RECEIVER"].ToString();
				model.FROM_COMPANY=ds.Tables[0].Rows[0]["FROM_COMPANY"].ToString();
				model.TO_COMPANY=ds.Tables[0].Rows[0]["TO_COMPANY"].ToString();
				if(ds.Tables[0].Rows[0]["RESEND_TIMES"].ToString()!="")
				{
					model.RESEND_TIMES=int.Parse(ds.Tables[0].Rows[0]["RESEND_TIMES"].ToString());
				}
				if(ds.Tables[0].Rows[0]["RESEND_DELAY"].ToString()!="")
				{
					model.RESEND_DELAY=int.Parse(ds.Tables[0].Rows[0]["RESEND_DELAY"].ToString());
				}
				model.LOCAL_CSID=ds.Tables[0].Rows[0]["LOCAL_CSID"].ToString();
				model.APPROVAL=ds.Tables[0].Rows[0]["APPROVAL"].ToString();
				if(ds.Tables[0].Rows[0]["PRIORITY"].ToString()!="")
				{
					model.PRIORITY=int.Parse(ds.Tables[0].Rows[0]["PRIORITY"].ToString());
				}
				if(ds.Tables[0].Rows[0]["MULTI_SEND"].ToString()!="")
				{
					model.MULTI_SEND=int.Parse(ds.Tables[0].Rows[0]["MULTI_SEND"].ToString());
				}
				if(ds.Tables[0].Rows[0]["PAGE_HEAD"].ToString()!="")
				{
					model.PAGE_HEAD=int.Parse(ds.Tables[0].Rows[0]["PAGE_HEAD"].ToString());
				}
				model.SEND_VOICE=ds.Tables[0].Rows[0]["SEND_VOICE"].ToString();
				if(ds.Tables[0].Rows[0]["SEND_REMOTE"].ToString()!="")
				{
					model.SEND_REMOTE=int.Parse(ds.Tables[0].Rows[0]["SEND_REMOTE"].ToString());
				}
				model.SENDSERVERNAME=ds.Tables[0].Rows[0]["SENDSERVERNAME"].ToString();
				model.MOBILE_NUM=ds.Tables[0].Rows[0]["MOBILE_NUM"].ToString();
				model.REMARK1=ds.Tables[0].Rows[0]["REMARK1"].ToString();
				model.REMARK2=ds.Tables[0].Rows[0]["REMARK2"].ToString();
				if(ds.Tables[0].Rows[0]["addflag"].ToString()!="")
				{
					model.addflag=int.Parse(ds.Tables[0].Rows[0]["addflag"].ToString());
				}
				if(ds.Tables[0].Rows[0]["AddrID"].ToString()!="")
				{
					model.AddrID=int.Parse(ds.Tables[0].Rows[0]["AddrID"].ToString());
				}
				model.DoKey=ds.Tables[0].Rows[0]["DoKey"].ToString();

                return model;
			}
			else
			{
				// An ID with no matching row yields null, so callers must check before using the
				// result.
				return null;
			}
		}

		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList()
		{
			// No filter is passed; which rows come back is decided by the procedure alone.
			SqlParameter[] parameters = {
			};

			return MultiDAC.RunProcedure("UP_sendfax_multi_GetList", parameters,"ds");
		}

        /// <summary>
        /// 分页获取数据列表
        /// </summary>
        public DataSet GetList(int PageSize, int PageIndex, string strWhere)
        {
            // Arguments for the shared paging procedure, which is driven by a table name, key
            // field, page size and index, two bit flags and a filter string.
            SqlParameter[] parameters = {
					new SqlParameter("@tblName", SqlDbType.VarChar, 255),
					new SqlParameter("@fldName", SqlDbType.VarChar,255),
					new SqlParameter("@PageSize", SqlDbType.Int),
					new SqlParameter("@PageIndex", SqlDbType.Int),
					new SqlParameter("@IsReCount", SqlDbType.Bit),
					new SqlParameter("@OrderType", SqlDbType.Bit),
					new SqlParameter("@strWhere", SqlDbType.VarChar,1000),
					};
            // Points the shared paging procedure at the sendfax_multi table, keyed by ID.
            parameters[0].Value = "sendfax_multi";
            parameters[1].Value = "ID";
            parameters[2].Value = PageSize;
            parameters[3].Value = PageIndex;
            // Both bit flags are sent as 0; PageSize and PageIndex are passed on with no range
            // check here.
            parameters[4].Value = 0;
            parameters[5].Value = 0;
            // strWhere is passed on unchanged as filter text; the parameter's declared size of
            // 1000 limits how much of it is sent.
            parameters[6].Value = strWhere;
            return MultiDAC.RunProcedure("UP_GetRecordByPage", parameters, "ds");

        }

		#endregion  BasicMethod
	}
}
