using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Fax_MultiSend_AddXls 群发上传的通讯录文件
	/// </summary>
	public class Fax_MultiSend_AddXls
	{
		public Fax_MultiSend_AddXls()
		{ }

		/// <summary>
		/// 增加一条数据，返回编号
		/// </summary>
		public int Add(com.welronia.Model.Fax_MultiSend_AddXls model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@USER_ID", SqlDbType.VarChar,80),
					new SqlParameter("@XLS_NAME", SqlDbType.NVarChar),
					new SqlParameter("@ADDR_AMOUNT", SqlDbType.Int,4),
					new SqlParameter("@SysFile", SqlDbType.NVarChar),
					new SqlParameter("@Descript", SqlDbType.NVarChar),
					new SqlParameter("@TName", SqlDbType.VarChar,20),
					new SqlParameter("@Title", SqlDbType.NVarChar),
					new SqlParameter("@Code", SqlDbType.VarChar,50),
					new SqlParameter("@CrDate", SqlDbType.DateTime),
					new SqlParameter("@IsAuto", SqlDbType.Int,4),
					new SqlParameter("@Sts", SqlDbType.Int,4)};
			parameters[0].Value = model.USER_ID;
			parameters[1].Value = model.XLS_NAME;
			parameters[2].Value = model.ADDR_AMOUNT;
			parameters[3].Value = model.SysFile;
			parameters[4].Value = model.Descript;
			parameters[5].Value = model.TName;
			parameters[6].Value = model.Title;
			parameters[7].Value = model.Code;
			parameters[8].Value = model.CrDate;
			parameters[9].Value = model.IsAuto;
			parameters[10].Value = model.Sts;
			return MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_ADD", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public int Delete(int id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4)};
			parameters[0].Value = id;
			MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_Delete", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 按编码删除
		/// </summary>
		public int Delete_Ex(string code)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Code", SqlDbType.VarChar,50)};
			parameters[0].Value = code;
			MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_Delete_Ex", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 设置发送文档的状态
		/// </summary>
		public int SetSendFaxFlag(int _id, int _sts)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@Sts", SqlDbType.Int,4)};
			parameters[0].Value = _id;
			parameters[1].Value = _sts;
			MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_SetSts", parameters, out int rowsAffected);
			return rowsAffected;
		}

		/// <summary>
		/// 分页列表 flag 1只返回总数 Total 0返回当页数据
		/// </summary>
		public DataSet GetList(int PageSize, int PageIndex, string strUserID, int flag)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@PageSize", SqlDbType.Int,4),
					new SqlParameter("@PageIndex", SqlDbType.Int,4),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Flag", SqlDbType.Int,4)};
			parameters[0].Value = PageSize;
			parameters[1].Value = PageIndex;
			parameters[2].Value = strUserID;
			parameters[3].Value = flag;
			return MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_GetPage", parameters, "ds");
		}

		/// <summary>
		/// 按状态和是否自动获取列表
		/// </summary>
		public DataSet GetList(string user_id, int sts, int isAuto)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Sts", SqlDbType.Int,4),
					new SqlParameter("@IsAuto", SqlDbType.Int,4)};
			parameters[0].Value = user_id;
			parameters[1].Value = sts;
			parameters[2].Value = isAuto;
			return MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_GetList", parameters, "ds");
		}

		/// <summary>
		/// 得到一个对象实体，没有时返回 null
		/// </summary>
		public com.welronia.Model.Fax_MultiSend_AddXls GetModel(int ID)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@ID", SqlDbType.Int,4)};
			parameters[0].Value = ID;
			return ModelFill.First<com.welronia.Model.Fax_MultiSend_AddXls>(MultiDAC.RunProcedure("UP_Fax_MultiSend_AddXls_GetModel", parameters, "ds"));
		}
	}
}
