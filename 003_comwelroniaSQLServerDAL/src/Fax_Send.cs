using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Fax_Send 单发传真（sendfax，群发明细 sendfaxb）
	/// </summary>
	public class Fax_Send
	{
		public Fax_Send()
		{ }

		/// <summary>
		/// 传真内部发送判断 0不是局域网传送 >0内部接收账户的编号
		/// </summary>
		public int Do_CheckInnerSend(string _fax_num)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Fax_Num", SqlDbType.VarChar,30)};
			parameters[0].Value = _fax_num;
			return MainDAC.RunProcedure("UP_Fax_Do_CheckInnerSend", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 根据服务器IP获取需要传送文件的传真
		/// </summary>
		public DataSet GetTranFileListByServerIP(string _ip)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ServerIP", SqlDbType.VarChar,50)};
			parameters[0].Value = _ip;
			return MainDAC.RunProcedure("UP_Fax_GetTranFileList_ByServerIP", parameters, "ds");
		}

		/// <summary>
		/// 文件传送后的状态：远程文件、发送状态、失败原因、页数，返回更新的记录数
		/// </summary>
		public int SetTranFileStatus(string _fax_file, string _remote_file, int _send_status, int _reason, int _pages)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Fax_File", SqlDbType.VarChar,200),
					new SqlParameter("@Remote_File", SqlDbType.VarChar,200),
					new SqlParameter("@Send_Status", SqlDbType.Int,4),
					new SqlParameter("@Failed_Reason", SqlDbType.Int,4),
					new SqlParameter("@Pages", SqlDbType.Int,4)};
			parameters[0].Value = _fax_file;
			parameters[1].Value = _remote_file;
			parameters[2].Value = _send_status;
			parameters[3].Value = _reason;
			parameters[4].Value = _pages;
			MainDAC.RunProcedure("UP_Fax_SetTranFileStatus", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 文件已交给发送服务器，置为发送中
		/// </summary>
		public int SetTranSendStatus(string _fax_file)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Fax_File", SqlDbType.VarChar,200)};
			parameters[0].Value = _fax_file;
			MainDAC.RunProcedure("UP_Fax_SetTranSendStatus", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 按批次号设置单发传真的发送状态
		/// </summary>
		public int SetSendStatusByBatchNo(string _batchno, int _sts)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@BatchNo", SqlDbType.VarChar,50),
					new SqlParameter("@Send_Status", SqlDbType.Int,4)};
			parameters[0].Value = _batchno;
			parameters[1].Value = _sts;
			MainDAC.RunProcedure("UP_Fax_SetSendStatus_ByBatchNo", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 根据服务器IP返回接收后待转发的传真
		/// </summary>
		public DataSet GetRecvToSendListByServerIP(string _ip)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ServerIP", SqlDbType.VarChar,50)};
			parameters[0].Value = _ip;
			return MainDAC.RunProcedure("UP_Fax_GetRecvToSendList_ByServerIP", parameters, "ds");
		}

		/// <summary>
		/// 根据服务器IP返回待发送的传真
		/// </summary>
		public DataSet GetWaitSendListByServerIP(string _ip)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ServerIP", SqlDbType.VarChar,50)};
			parameters[0].Value = _ip;
			return MainDAC.RunProcedure("UP_Fax_GetWaitSendList_ByServerIP", parameters, "ds");
		}

		/// <summary>
		/// 回执已取：更新发送记录的标志
		/// </summary>
		public int Do_UpdateReturnInfo_ByAppCodeAndID(string _appcode, int _id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@ID", SqlDbType.Int,4)};
			parameters[0].Value = _appcode;
			parameters[1].Value = _id;
			MainDAC.RunProcedure("UP_Fax_Do_UpdateReturnInfo", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 客户端查询单发传真状态，批次号和编号列表可空
		/// </summary>
		public DataSet Get_Fax99Clinet_FaxInfo(string _user_id, string _batchno, string _idlist)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@BatchNo", SqlDbType.VarChar,50),
					new SqlParameter("@IDList", SqlDbType.VarChar,1000)};
			parameters[0].Value = _user_id;
			parameters[1].Value = _batchno;
			parameters[2].Value = _idlist;
			return MainDAC.RunProcedure("UP_Fax99Client_GetFaxInfo", parameters, "ds");
		}

		/// <summary>
		/// 客户端接收箱列表 flag 1全部 2未读 3已读
		/// </summary>
		public DataSet Get_Fax99Clinet_RecvFaxList(string user_id, string sdate, string edate, int flag)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@SDate", SqlDbType.VarChar,30),
					new SqlParameter("@EDate", SqlDbType.VarChar,30),
					new SqlParameter("@Flag", SqlDbType.Int,4)};
			parameters[0].Value = user_id;
			parameters[1].Value = sdate;
			parameters[2].Value = edate;
			parameters[3].Value = flag;
			return MainDAC.RunProcedure("UP_Fax99Client_GetRecvFaxList", parameters, "ds");
		}

		/// <summary>
		/// 客户端接收箱里的一份传真
		/// </summary>
		public DataSet Get_Fax99Clinet_RecvFaxInfo(int _id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4)};
			parameters[0].Value = _id;
			return MainDAC.RunProcedure("UP_Fax99Client_GetRecvFaxInfo", parameters, "ds");
		}

		/// <summary>
		/// 当天的发送箱 actioncode 5发送中 10成功 15待审核 25待发送 30异常 35全部 isvoice 0单发 1群发 3全部
		/// </summary>
		public DataSet GetTotayList(string user_id, int actioncode, int isvoice, int pagesize, int pageindex, ref int rows, ref int pages)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@ActionCode", SqlDbType.Int,4),
					new SqlParameter("@IsVoice", SqlDbType.Int,4),
					new SqlParameter("@PageSize", SqlDbType.Int,4),
					new SqlParameter("@PageIndex", SqlDbType.Int,4),
					new SqlParameter("@Rows", SqlDbType.Int,4),
					new SqlParameter("@Pages", SqlDbType.Int,4)};
			parameters[0].Value = user_id;
			parameters[1].Value = actioncode;
			parameters[2].Value = isvoice;
			parameters[3].Value = pagesize;
			parameters[4].Value = pageindex;
			parameters[5].Direction = ParameterDirection.Output;
			parameters[6].Direction = ParameterDirection.Output;
			DataSet ds = MainDAC.RunProcedure("UP_Fax_GetTotayList", parameters, "ds");
			rows = (int)parameters[5].Value;
			pages = (int)parameters[6].Value;
			return ds;
		}

		/// <summary>
		/// 历史发送箱，condition 为附加条件(以 where 开头)
		/// </summary>
		public DataSet GetHistoryList(string user_id, int actioncode, int isvoice, int pagesize, int pageindex, string condition, ref int rows, ref int pages)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@ActionCode", SqlDbType.Int,4),
					new SqlParameter("@IsVoice", SqlDbType.Int,4),
					new SqlParameter("@PageSize", SqlDbType.Int,4),
					new SqlParameter("@PageIndex", SqlDbType.Int,4),
					new SqlParameter("@Condition", SqlDbType.VarChar,1000),
					new SqlParameter("@Rows", SqlDbType.Int,4),
					new SqlParameter("@Pages", SqlDbType.Int,4)};
			parameters[0].Value = user_id;
			parameters[1].Value = actioncode;
			parameters[2].Value = isvoice;
			parameters[3].Value = pagesize;
			parameters[4].Value = pageindex;
			parameters[5].Value = condition;
			parameters[6].Direction = ParameterDirection.Output;
			parameters[7].Direction = ParameterDirection.Output;
			DataSet ds = MainDAC.RunProcedure("UP_Fax_GetHistoryList", parameters, "ds");
			rows = (int)parameters[6].Value;
			pages = (int)parameters[7].Value;
			return ds;
		}

		/// <summary>
		/// 单发服务器：AppUrl 和待发文件数 FileCount
		/// </summary>
		public DataSet GetSingleSendServer()
		{
			SqlParameter[] parameters = { };
			return MainDAC.RunProcedure("UP_Fax_GetSingleSendServer", parameters, "ds");
		}

		/// <summary>
		/// 内部传真发送，返回接收记录编号 0失败
		/// </summary>
		public int Do_InnerSend(int _id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4)};
			parameters[0].Value = _id;
			return MainDAC.RunProcedure("UP_Fax_Do_InnerSend", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 删除用户删除箱里的传真 _src 0发送 1接收 _batch 2群发 _id 为空时删除全部，返回删除数量
		/// </summary>
		public int Do_DelFrom_DelBox_ByUserID(string _appcode, string _user_id, int _day, int _src, int _obj, string _id, int _batch, int _voice)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Day", SqlDbType.Int,4),
					new SqlParameter("@Src", SqlDbType.Int,4),
					new SqlParameter("@Obj", SqlDbType.Int,4),
					new SqlParameter("@ID", SqlDbType.VarChar,20),
					new SqlParameter("@Batch", SqlDbType.Int,4),
					new SqlParameter("@Voice", SqlDbType.Int,4)};
			parameters[0].Value = _appcode;
			parameters[1].Value = _user_id;
			parameters[2].Value = _day;
			parameters[3].Value = _src;
			parameters[4].Value = _obj;
			parameters[5].Value = _id;
			parameters[6].Value = _batch;
			parameters[7].Value = _voice;
			MainDAC.RunProcedure("UP_Fax_Do_DelFrom_DelBox_ByUserID", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 增加一份待发传真，返回编号
		/// </summary>
		public int Add(com.welronia.Model.Fax_Send model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@USER_ID", SqlDbType.VarChar,80),
					new SqlParameter("@FAX_FILE", SqlDbType.NVarChar),
					new SqlParameter("@USER_FILE", SqlDbType.NVarChar),
					new SqlParameter("@FAX_NUM", SqlDbType.VarChar,30),
					new SqlParameter("@CALLER_NUM", SqlDbType.VarChar,30),
					new SqlParameter("@SEND_STATUS", SqlDbType.Int,4),
					new SqlParameter("@SUBMIT_TIME", SqlDbType.VarChar,30),
					new SqlParameter("@SEND_TIME", SqlDbType.VarChar,30),
					new SqlParameter("@SENDER", SqlDbType.NVarChar),
					new SqlParameter("@RECEIVER", SqlDbType.NVarChar),
					new SqlParameter("@FROM_COMPANY", SqlDbType.NVarChar),
					new SqlParameter("@TO_COMPANY", SqlDbType.NVarChar),
					new SqlParameter("@RESEND_TIMES", SqlDbType.Int,4),
					new SqlParameter("@RESEND_DELAY", SqlDbType.Int,4),
					new SqlParameter("@LOCAL_CSID", SqlDbType.NVarChar),
					new SqlParameter("@APPROVAL", SqlDbType.NVarChar),
					new SqlParameter("@FAX_PAGES", SqlDbType.Int,4),
					new SqlParameter("@PRIORITY", SqlDbType.Int,4),
					new SqlParameter("@MULTI_SEND", SqlDbType.Int,4),
					new SqlParameter("@PAGE_HEAD", SqlDbType.Int,4),
					new SqlParameter("@SEND_VOICE", SqlDbType.NVarChar),
					new SqlParameter("@SEND_REMOTE", SqlDbType.Int,4),
					new SqlParameter("@addflag", SqlDbType.Int,4),
					new SqlParameter("@SENDSERVERNAME", SqlDbType.NVarChar),
					new SqlParameter("@MOBILE_NUM", SqlDbType.VarChar,30),
					new SqlParameter("@REMARK1", SqlDbType.NVarChar),
					new SqlParameter("@REMARK2", SqlDbType.NVarChar),
					new SqlParameter("@FLAG", SqlDbType.Int,4),
					new SqlParameter("@DoKey", SqlDbType.VarChar,36),
					new SqlParameter("@OrderID", SqlDbType.Int,4),
					new SqlParameter("@BatchNo", SqlDbType.VarChar,50),
					new SqlParameter("@AppCode", SqlDbType.VarChar,20)};
			parameters[0].Value = model.USER_ID;
			parameters[1].Value = model.FAX_FILE;
			parameters[2].Value = model.USER_FILE;
			parameters[3].Value = model.FAX_NUM;
			parameters[4].Value = model.CALLER_NUM;
			parameters[5].Value = model.SEND_STATUS;
			parameters[6].Value = model.SUBMIT_TIME;
			parameters[7].Value = model.SEND_TIME;
			parameters[8].Value = model.SENDER;
			parameters[9].Value = model.RECEIVER;
			parameters[10].Value = model.FROM_COMPANY;
			parameters[11].Value = model.TO_COMPANY;
			parameters[12].Value = model.RESEND_TIMES;
			parameters[13].Value = model.RESEND_DELAY;
			parameters[14].Value = model.LOCAL_CSID;
			parameters[15].Value = model.APPROVAL;
			parameters[16].Value = model.FAX_PAGES;
			parameters[17].Value = model.PRIORITY;
			parameters[18].Value = model.MULTI_SEND;
			parameters[19].Value = model.PAGE_HEAD;
			parameters[20].Value = model.SEND_VOICE;
			parameters[21].Value = model.SEND_REMOTE;
			parameters[22].Value = model.addflag;
			parameters[23].Value = model.SENDSERVERNAME;
			parameters[24].Value = model.MOBILE_NUM;
			parameters[25].Value = model.REMARK1;
			parameters[26].Value = model.REMARK2;
			parameters[27].Value = model.FLAG;
			parameters[28].Value = model.DoKey;
			parameters[29].Value = model.OrderID;
			parameters[30].Value = model.BatchNo;
			parameters[31].Value = model.AppCode;
			return MainDAC.RunProcedure("UP_sendfax_ADD", parameters, out int rowsAffected);
		}
	}
}
