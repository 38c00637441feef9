using System.Data;
using System.Data.SqlClient;

namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:Sys_User 传真账户
	/// </summary>
	public class Sys_User
	{
		public Sys_User()
		{ }

		/// <summary>
		/// 增加一个账户，返回编号
		/// </summary>
		public int Add(com.welronia.Model.Sys_User model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@USER_ID", SqlDbType.VarChar,80),
					new SqlParameter("@PASSWD", SqlDbType.VarChar,50),
					new SqlParameter("@USER_TYPE", SqlDbType.Int,4),
					new SqlParameter("@TRUE_NAME", SqlDbType.NVarChar),
					new SqlParameter("@AREAID", SqlDbType.VarChar,10),
					new SqlParameter("@LINE_NUM", SqlDbType.VarChar,30),
					new SqlParameter("@EXTENSION", SqlDbType.VarChar,30),
					new SqlParameter("@EMAIL_ADDR", SqlDbType.VarChar,100),
					new SqlParameter("@MOBILE_NUM", SqlDbType.VarChar,30),
					new SqlParameter("@TEL_NUM", SqlDbType.VarChar,30),
					new SqlParameter("@USER_ADDR", SqlDbType.NVarChar),
					new SqlParameter("@SENDER", SqlDbType.NVarChar),
					new SqlParameter("@SenderCompany", SqlDbType.NVarChar),
					new SqlParameter("@BALANCE", SqlDbType.Int,4),
					new SqlParameter("@PUID", SqlDbType.Int,4),
					new SqlParameter("@C_CODE", SqlDbType.VarChar,20),
					new SqlParameter("@UNAME", SqlDbType.VarChar,40),
					new SqlParameter("@REMARK", SqlDbType.NVarChar),
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@CrMan", SqlDbType.VarChar,30),
					new SqlParameter("@Commence", SqlDbType.Int,4)};
			parameters[0].Value = model.USER_ID;
			parameters[1].Value = model.PASSWD;
			parameters[2].Value = model.USER_TYPE;
			parameters[3].Value = model.true_name;
			parameters[4].Value = model.AREAID;
			parameters[5].Value = model.LINE_NUM;
			parameters[6].Value = model.EXTENSION;
			parameters[7].Value = model.EMAIL_ADDR;
			parameters[8].Value = model.MOBILE_NUM;
			parameters[9].Value = model.tel_num;
			parameters[10].Value = model.USER_ADDR;
			parameters[11].Value = model.SENDER;
			parameters[12].Value = model.SenderCompany;
			parameters[13].Value = model.BALANCE;
			parameters[14].Value = model.PUID;
			parameters[15].Value = model.C_CODE;
			parameters[16].Value = model.UNAME;
			parameters[17].Value = model.REMARK;
			parameters[18].Value = model.AppCode;
			parameters[19].Value = model.CrMan;
			parameters[20].Value = model.Commence;
			return MainDAC.RunProcedure("UP_Sys_User_ADD", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 得到一个账户实体，没有时返回 null
		/// </summary>
		public com.welronia.Model.Sys_User GetModel(string user_id)
		{
			SqlParameter[] parameters = { new SqlParameter("@User_ID", SqlDbType.VarChar,80) };
			parameters[0].Value = user_id;
			return ModelFill.First<com.welronia.Model.Sys_User>(MainDAC.RunProcedure("UP_Sys_User_GetModel", parameters, "ds"));
		}

		/// <summary>
		/// 校验账户 0失败 1成功 2冻结 3余额不足 4欠费停机 10密码不正确
		/// </summary>
		public int DoCredit(string user_id, string pw)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@PassWord", SqlDbType.VarChar,50),
					new SqlParameter("@Result", SqlDbType.Int,4)};
			parameters[0].Value = user_id;
			parameters[1].Value = pw;
			parameters[2].Direction = ParameterDirection.Output;
			MainDAC.RunProcedure("UP_Sys_User_DoCredit", parameters, out int rowsAffected);
			return (int)parameters[2].Value;
		}

		/// <summary>
		/// 账户信息，没有此账户时返回 null
		/// </summary>
		public com.welronia.Model.UserInfo GetUserInfo(string user_id, string actioncode)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@ActionCode", SqlDbType.VarChar,10)};
			parameters[0].Value = user_id;
			parameters[1].Value = actioncode;
			return ModelFill.First<com.welronia.Model.UserInfo>(MainDAC.RunProcedure("UP_Sys_User_GetUserInfo", parameters, "ds"));
		}

		/// <summary>
		/// 由分机号(0)、账号(1)或传真号(2)得到账号，没有时返回空串
		/// </summary>
		public string GetOtherName(string name, int cls)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@Name", SqlDbType.VarChar,80),
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80)};
			parameters[0].Value = name;
			parameters[1].Value = cls;
			parameters[2].Direction = ParameterDirection.Output;
			MainDAC.RunProcedure("UP_Sys_User_GetOtherName", parameters, out int rowsAffected);
			return parameters[2].Value.ToString();
		}

		/// <summary>
		/// 测试账户转为正式账户
		/// </summary>
		public int DoFornal(string user_id)
		{
			SqlParameter[] parameters = { new SqlParameter("@User_ID", SqlDbType.VarChar,80) };
			parameters[0].Value = user_id;
			return MainDAC.RunProcedure("UP_Sys_User_DoFornal", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 更新短信通知设置
		/// </summary>
		public int Update_Config_Sms(string appcode, string userid, int flag1, int flag2, int flag3, int flag4, int flag5, string mobile)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Flag1", SqlDbType.Int,4),
					new SqlParameter("@Flag2", SqlDbType.Int,4),
					new SqlParameter("@Flag3", SqlDbType.Int,4),
					new SqlParameter("@Flag4", SqlDbType.Int,4),
					new SqlParameter("@Flag5", SqlDbType.Int,4),
					new SqlParameter("@Mobile", SqlDbType.VarChar,30)};
			parameters[0].Value = appcode;
			parameters[1].Value = userid;
			parameters[2].Value = flag1;
			parameters[3].Value = flag2;
			parameters[4].Value = flag3;
			parameters[5].Value = flag4;
			parameters[6].Value = flag5;
			parameters[7].Value = mobile;
			return MainDAC.RunProcedure("UP_Sys_User_Config_Sms", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 更新Email clsid 1短信通知Email 2传真推送Email 3Email推送传真
		/// </summary>
		public int Update_Config_Email(string appcode, string userid, int clsid, string email)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@ClsID", SqlDbType.Int,4),
					new SqlParameter("@Email", SqlDbType.VarChar,100)};
			parameters[0].Value = appcode;
			parameters[1].Value = userid;
			parameters[2].Value = clsid;
			parameters[3].Value = email;
			return MainDAC.RunProcedure("UP_Sys_User_Config_Email", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 修改密码 clsid 5手机登录密码 10账户登录密码，原密码不正确返回 -10
		/// </summary>
		public int UpdatePassWord(string userid, string oldpw, string newpw, int clsid)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@OldPwd", SqlDbType.VarChar,50),
					new SqlParameter("@NewPwd", SqlDbType.VarChar,50),
					new SqlParameter("@ClsID", SqlDbType.Int,4)};
			parameters[0].Value = userid;
			parameters[1].Value = oldpw;
			parameters[2].Value = newpw;
			parameters[3].Value = clsid;
			return MainDAC.RunProcedure("UP_Sys_User_UpdatePassWord", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 更新个人资料
		/// </summary>
		public int Update_Config_Person(string appcode, com.welronia.Model.UserInfo model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@True_Name", SqlDbType.NVarChar),
					new SqlParameter("@Sender", SqlDbType.NVarChar),
					new SqlParameter("@SenderCompany", SqlDbType.NVarChar),
					new SqlParameter("@Tel_Num", SqlDbType.VarChar,30),
					new SqlParameter("@MobileNum", SqlDbType.VarChar,30),
					new SqlParameter("@Email", SqlDbType.VarChar,100),
					new SqlParameter("@City", SqlDbType.NVarChar),
					new SqlParameter("@PostCord", SqlDbType.VarChar,10),
					new SqlParameter("@Address", SqlDbType.NVarChar),
					new SqlParameter("@Company", SqlDbType.NVarChar),
					new SqlParameter("@UserCode1", SqlDbType.VarChar,50),
					new SqlParameter("@UserCode2", SqlDbType.VarChar,50)};
			parameters[0].Value = appcode;
			parameters[1].Value = model.User_ID;
			parameters[2].Value = model.True_Name;
			parameters[3].Value = model.Sender;
			parameters[4].Value = model.SenderCompany;
			parameters[5].Value = model.Tel_Num;
			parameters[6].Value = model.MobileNum;
			parameters[7].Value = model.Email;
			parameters[8].Value = model.City;
			parameters[9].Value = model.PostCord;
			parameters[10].Value = model.Address;
			parameters[11].Value = model.Company;
			parameters[12].Value = model.UserCode1;
			parameters[13].Value = model.UserCode2;
			return MainDAC.RunProcedure("UP_Sys_User_Config_Person", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 增加黑名单，返回编号
		/// </summary>
		public int Add_User_BlackBook(string appcode, com.welronia.Model.Sys_User_BlackBook model)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@Line_Num", SqlDbType.VarChar,30)};
			parameters[0].Value = appcode;
			parameters[1].Value = model.User_ID;
			parameters[2].Value = model.Line_Num;
			return MainDAC.RunProcedure("UP_Sys_User_BlackBook_ADD", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 删除黑名单 flag 0按编号 1此用户全部
		/// </summary>
		public int Delete_User_BlackBook(string appcode, string user_id, int id, int flag)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),
					new SqlParameter("@ID", SqlDbType.Int,4),
					new SqlParameter("@Flag", SqlDbType.Int,4)};
			parameters[0].Value = appcode;
			parameters[1].Value = user_id;
			parameters[2].Value = id;
			parameters[3].Value = flag;
			return MainDAC.RunProcedure("UP_Sys_User_BlackBook_Delete", parameters, out int rowsAffected);
		}

		/// <summary>
		/// 获取黑名单
		/// </summary>
		public DataSet Get_User_BlackBook(string appcode, string user_id)
		{
			SqlParameter[] parameters = {
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80)};
			parameters[0].Value = appcode;
			parameters[1].Value = user_id;
			return MainDAC.RunProcedure("UP_Sys_User_BlackBook_GetList", parameters, "ds");
		}
	}
}
