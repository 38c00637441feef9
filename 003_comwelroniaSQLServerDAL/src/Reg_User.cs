/*
 * Maps the registered-user model to and from SQL Server stored procedures, implementing IReg_User.
 * Each method builds a SqlParameter array whose order must match the index-based value assignments
 * that follow, then passes it with a procedure name to MainDAC.RunProcedure. The write methods
 * discard the out value. The two activation methods read back an integer @Flag output and turn any
 * exception into 4. The two model readers copy the first row of the first result table into a new
 * model, or return null when no row comes back. The class holds no fields, so its methods share no
 * state and can be called in any order.
 */
using System.Data;
using System.Data.SqlClient;
using com.welronia.Model;           
using com.welronia.IDAL;
using SysCls;
namespace com.welronia.SQLServerDAL
{
	/// <summary>
	/// 数据访问类:	
	/// </summary>
	public class Reg_User:IReg_User
	{ 

        #region  成员方法 


        #region 增删改方法
        /// <summary>
        /// 增加一条数据
        /// </summary>
        public int Add(com.welronia.Model.Reg_User model)
        {
                      
            
            
            // The order of this array fixes the indexes used below, so inserting a parameter means
            // renumbering every later assignment. NVarChar entries carry no size, so SqlClient
            // sizes them from the assigned value when the command runs.
            SqlParameter[] parameters = {  
					new SqlParameter("@username", SqlDbType.NVarChar),		
					new SqlParameter("@tel", SqlDbType.NVarChar),		
					new SqlParameter("@mobilenum", SqlDbType.NVarChar),		
					new SqlParameter("@email", SqlDbType.NVarChar),		
					new SqlParameter("@address", SqlDbType.NVarChar),		
					new SqlParameter("@postcord", SqlDbType.NVarChar),		
					new SqlParameter("@company", SqlDbType.NVarChar),		
					new SqlParameter("@city", SqlDbType.NVarChar),		
					new SqlParameter("@password", SqlDbType.NVarChar),		
					new SqlParameter("@answer", SqlDbType.NVarChar),		
					new SqlParameter("@user_type", SqlDbType.Int,4),		
					new SqlParameter("@usernames", SqlDbType.NVarChar),		
					new SqlParameter("@Areaid", SqlDbType.NVarChar),		
					new SqlParameter("@Line_Num", SqlDbType.NVarChar),		
					new SqlParameter("@c_code", SqlDbType.NVarChar),		
					new SqlParameter("@descr", SqlDbType.NVarChar),		
					new SqlParameter("@CHECKCODE", SqlDbType.NVarChar),		
					new SqlParameter("@UNAME", SqlDbType.VarChar,40),		
					new SqlParameter("@COMMENCE", SqlDbType.Int,4),		
					new SqlParameter("@UserCode1", SqlDbType.VarChar,50),		
					new SqlParameter("@UserCode2", SqlDbType.VarChar,50),		
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),		
					new SqlParameter("@IPAddress", SqlDbType.VarChar,20)};		
            
            
            // Each index maps to the parameter in the same position above. For example, index 10
            // is @user_type and takes model.User_Type, so a shifted index would send a field to
            // the wrong procedure argument.
            parameters[0].Value = model.username;			
            parameters[1].Value = model.tel;			
            parameters[2].Value = model.mobilenum;			
            parameters[3].Value = model.email;			
            parameters[4].Value = model.address;			
            parameters[5].Value = model.postcord;			
            parameters[6].Value = model.company;			
            parameters[7].Value = model.city;			
            parameters[8].Value = model.password;			
            parameters[9].Value = model.answer;			
            parameters[10].Value = model.User_Type;			
            parameters[11].Value = model.usernames;			
            parameters[12].Value = model.Areaid;			
            parameters[13].Value = model.Line_Num;			
            parameters[14].Value = model.c_code;			
            parameters[15].Value = model.descr;			
            parameters[16].Value = model.CHECKCODE;			
            parameters[17].Value = model.UNAME;			
            parameters[18].Value = model.COMMENCE;			
            parameters[19].Value = model.UserCode1;			
            parameters[20].Value = model.UserCode2;			
            parameters[21].Value = model.AppCode;		
            parameters[22].Value = model.ipaddress;	
                    
            
        
        // The int result of RunProcedure is returned unchanged and its out argument is discarded;
        // what that number means is decided by MainDAC and the procedure. Add sends no id,
        // registration date or status, unlike Update.
        return MainDAC.RunProcedure("UP_Reg_User_ADD",parameters,out _);
			
		}			
		
		/// <summary>
		/// 更新一条数据
		/// </summary>
		public void Update(com.welronia.Model.Reg_User model)
		{
			

			
			// Update declares 32 parameters against Add's 23, adding @id, @regdate, @user_status,
			// the del fields and others. @descr is typed Text here, while Add sends it as
			// NVarChar.
			SqlParameter[] parameters = {  
					new SqlParameter("@id", SqlDbType.Int,4),			
					new SqlParameter("@username", SqlDbType.NVarChar),			
					new SqlParameter("@tel", SqlDbType.NVarChar),			
					new SqlParameter("@mobilenum", SqlDbType.NVarChar),			
					new SqlParameter("@email", SqlDbType.NVarChar),			
					new SqlParameter("@address", SqlDbType.NVarChar),			
					new SqlParameter("@postcord", SqlDbType.NVarChar),			
					new SqlParameter("@company", SqlDbType.NVarChar),			
					new SqlParameter("@city", SqlDbType.NVarChar),			
					new SqlParameter("@password", SqlDbType.NVarChar),			
					new SqlParameter("@answer", SqlDbType.NVarChar),			
					new SqlParameter("@regdate", SqlDbType.SmallDateTime),			
					new SqlParameter("@pwd", SqlDbType.NVarChar),			
					new SqlParameter("@User_Type", SqlDbType.Int),
					new SqlParameter("@price", SqlDbType.NVarChar),			
					new SqlParameter("@usernames", SqlDbType.NVarChar),			
					new SqlParameter("@how", SqlDbType.NVarChar),			
					new SqlParameter("@Areaid", SqlDbType.NVarChar),			
					new SqlParameter("@Line_Num", SqlDbType.NVarChar),			
					new SqlParameter("@c_code", SqlDbType.NVarChar),			
					new SqlParameter("@descr", SqlDbType.Text),			
					new SqlParameter("@user_status", SqlDbType.TinyInt,1),			
					new SqlParameter("@CHECKCODE", SqlDbType.NVarChar),			
					new SqlParameter("@UNAME", SqlDbType.VarChar,40),			
					new SqlParameter("@COMMENCE", SqlDbType.Int,4),			
					new SqlParameter("@ipaddress", SqlDbType.VarChar,50),			
					new SqlParameter("@deltype", SqlDbType.Int,4),			
					new SqlParameter("@delreason", SqlDbType.Int,4),			
					new SqlParameter("@deldate", SqlDbType.SmallDateTime),			
					new SqlParameter("@delmemo", SqlDbType.Text),			
					new SqlParameter("@UserCode1", SqlDbType.VarChar,50),			
					new SqlParameter("@UserCode2", SqlDbType.VarChar,50)};			
			
			// @id at index 0 selects the row to change. Indexes 12, 14 and 16 (@pwd, @price, @how)
			// receive no assignment below, so later indexes must keep skipping them to stay
			// aligned with the array.
			parameters[0].Value = model.id;			
			parameters[1].Value = model.username;			
			parameters[2].Value = model.tel;			
			parameters[3].Value = model.mobilenum;			
			parameters[4].Value = model.email;			
			parameters[5].Value = model.address;			
			parameters[6].Value = model.postcord;			
			parameters[7].Value = model.company;			
			parameters[8].Value = model.city;			
			parameters[9].Value = model.password;			
			parameters[10].Value = model.answer;			
			// regdate and deldate are strings on the model, as the readers below fill them with
			// ToString. They are passed to SmallDateTime parameters, so SqlClient converts them
			// when the command runs and throws if the text is not a date.
			parameters[11].Value = model.regdate;			
			parameters[13].Value = model.User_Type;			
			parameters[15].Value = model.usernames;		
			parameters[17].Value = model.Areaid;			
			parameters[18].Value = model.Line_Num;			
			parameters[19].Value = model.c_code;			
			parameters[20].Value = model.descr ;			
			parameters[21].Value = model.user_status;			
			parameters[22].Value = model.CHECKCODE;			
			parameters[23].Value = model.UNAME;			
			parameters[24].Value = model.COMMENCE;			
			parameters[25].Value = model.ipaddress;			
			parameters[26].Value = model.deltype;			
			parameters[27].Value = model.delreason;			
			parameters[28].Value = model.deldate;			
			parameters[29].Value = model.delmemo;			
			parameters[30].Value = model.UserCode1;			
			parameters[31].Value = model.UserCode2;			
					
        
        // Any exception from RunProcedure reaches the caller, because nothing is caught here,
        // unlike the activation methods.
        MainDAC.RunProcedure("UP_users_Update",parameters,out _);
		}

		/// <summary>
		/// 删除一条数据
		/// </summary>
		public void Delete(int id)
		{
            // The whole deletion is done by UP_users_Delete from the id alone, and the caller gets
            // no result or row count back.
            SqlParameter[] parameters = {
					new SqlParameter("@id", SqlDbType.Int,4)			};
			parameters[0].Value = id;

            MainDAC.RunProcedure("UP_users_Delete", parameters, out _);
		}


        public int DoActive(com.welronia.Model.Sys_User model)
        {
            SqlParameter[] parameters ={
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),       
                    new SqlParameter("@PUID", SqlDbType.Int),
                    new SqlParameter("@AreaID", SqlDbType.VarChar,10),
                    new SqlParameter("@User_Type",SqlDbType.Int),
                    new SqlParameter("@line_num",SqlDbType.VarChar,30),                    
                    new SqlParameter("@CrMan",SqlDbType.VarChar,30),
                    new SqlParameter("@Remark",SqlDbType.VarChar,200),
                    new SqlParameter("@Commence",SqlDbType.Int),
                    new SqlParameter("@Flag",SqlDbType.Int)
                                   };
            parameters[0].Value = model.AppCode;
            parameters[1].Value = model.USER_ID;
            parameters[2].Value = model.PUID;
            parameters[3].Value = model.AREAID;
            parameters[4].Value = model.USER_TYPE;
            parameters[5].Value = model.LINE_NUM;
            parameters[6].Value = model.CrMan;
            parameters[7].Value = model.REMARK;
            parameters[8].Value = model.Commence;
            // @Flag is the only output parameter. It is marked Output before the call so that its
            // Value can be read back after RunProcedure returns.
            parameters[9].Direction = ParameterDirection.Output;

            try
            {
                MainDAC.RunProcedure("UP_Sys_User_DoActive", parameters, out _);
                // The flag is read via ToString and int.Parse. For example, a procedure that sets
                // @Flag to 2 yields 2. A DBNull flag gives an empty string, so int.Parse throws,
                // and the catch below turns that into 4.
                return int.Parse(parameters[9].Value.ToString());
            }
            catch
            {
                // The bare catch swallows every exception, from the database call or from the
                // parse, so a returned 4 may mean either a flag of 4 or a failure.
                return 4;
            }
        }
        /// <summary>
        /// 得到一个对象实体
        /// </summary>
        public com.welronia.Model.Reg_User GetModelByID(int id)
        {
		// Looks up one user by id and copies the first row of the first result table into a new
		// model.
		SqlParameter[] parameters = {
					new SqlParameter("@id", SqlDbType.Int,4)			};
			parameters[0].Value = id;

			com.welronia.Model.Reg_User model=new com.welronia.Model.Reg_User();
            DataSet ds = MainDAC.RunProcedure("UP_users_GetModel_ByID", parameters, "ds");
			// id is taken from the argument rather than read from the row. It is set before the
			// row check, but the model is dropped when no row comes back.
			model.id = id;
			// Only the first row is used, and any extra rows are ignored. The code expects the
			// DataSet to hold at least one table, so a result with no tables would throw here.
			if(ds.Tables[0].Rows.Count>0)
			{
							model.username=ds.Tables[0].Rows[0]["username"].ToString();
					model.tel=ds.Tables[0].Rows[0]["tel"].ToString();
					model.mobilenum=ds.Tables[0].Rows[0]["mobilenum"].ToString();
					model.email=ds.Tables[0].Rows[0]["email"].ToString();
					model.address=ds.Tables[0].Rows[0]["address"].ToString();
					model.postcord=ds.Tables[0].Rows[0]["postcord"].ToString();
					model.company=ds.Tables[0].Rows[0]["company"].ToString();
					model.city=ds.Tables[0].Rows[0]["city"].ToString();
					model.password=ds.Tables[0].Rows[0]["password"].ToString();
					model.answer=ds.Tables[0].Rows[0]["answer"].ToString();
				// A database NULL reads back as DBNull, whose ToString is an empty string. Each
				// empty check therefore leaves the model's default value in place instead of
				// parsing it, while unchecked columns such as username get an empty string for
				// NULL.
				if(ds.Tables[0].Rows[0]["regdate"].ToString()!="")
				{
					model.regdate=ds.Tables[0].Rows[0]["regdate"].ToString();
				}
				if(ds.Tables[0].Rows[0]["User_Type"].ToString()!="")
				{
					// int.Parse turns text such as "3" into 3, but it throws on non-numeric text,
					// and nothing in this method catches that.
					model.User_Type=int.Parse(ds.Tables[0].Rows[0]["User_Type"].ToString());
				}
				model.usernames=ds.Tables[0].Rows[0]["usernames"].ToString();
				model.Areaid=ds.Tables[0].Rows[0]["Areaid"].ToString();
				model.Line_Num=ds.Tables[0].Rows[0]["Line_Num"].ToString();
				model.c_code=ds.Tables[0].Rows[0]["c_code"].ToString();
				model.descr=ds.Tables[0].Rows[0]["descr"].ToString();
				if(ds.Tables[0].Rows[0]["user_status"].ToString()!="")
				{
					model.user_status=int.Parse(ds.Tables[0].Rows[0]["user_status"].ToString());
				}
				model.CHECKCODE=ds.Tables[0].Rows[0]["CHECKCODE"].ToString();
				model.UNAME=ds.Tables[0].Rows[0]["UNAME"].ToString();
				if(ds.Tables[0].Rows[0]["COMMENCE"].ToString()!="")
				{
					model.COMMENCE=int.Parse(ds.Tables[0].Rows[0]["COMMENCE"].ToString());
				}
				model.ipaddress=ds.Tables[0].Rows[0]["ipaddress"].ToString();
				if(ds.Tables[0].Rows[0]["deltype"].ToString()!="")
				{
					model.deltype=int.Parse(ds.Tables[0].Rows[0]["deltype"].ToString());
				}
				if(ds.Tables[0].Rows[0]["delreason"].ToString()!="")
				{
					model.delreason=int.Parse(ds.Tables[0].Rows[0]["delreason"].ToString());
				}
				if(ds.Tables[0].Rows[0]["deldate"].ToString()!="")
				{
					model.deldate=ds.Tables[0].Rows[0]["deldate"].ToString();
				}
				model.delmemo=ds.Tables[0].Rows[0]["delmemo"].ToString();
				model.UserCode1=ds.Tables[0].Rows[0]["UserCode1"].ToString();
				model.UserCode2=ds.Tables[0].Rows[0]["UserCode2"].ToString();
																
				return model;
			}
			else
			{
				// Callers must be ready for null when the id matches no row.
				return null;
			}
		}


        public com.welronia.Model.Reg_User GetModelByCode(string userName)
        {
            SqlParameter[] parameters = {
					new SqlParameter("@UserName", SqlDbType.NVarChar,50)			};
            parameters[0].Value = userName;

            com.welronia.Model.Reg_User model = new com.welronia.Model.Reg_User();
            DataSet ds = MainDAC.RunProcedure("UP_users_GetModel_ByCode", parameters, "ds");
            if (ds.Tables[0].Rows.Count > 0)
            {
                // id is parsed without an empty check, so a NULL id column makes int.Parse throw.
                model.id = int.Parse(ds.Tables[0].Rows[0]["id"].ToString());
                model.username = ds.Tables[0].Rows[0]["username"].ToString();
                model.tel = ds.Tables[0].Rows[0]["tel"].ToString();
                model.mobilenum = ds.Tables[0].Rows[0]["mobilenum"].ToString();
                model.email = ds.Tables[0].Rows[0]["email"].ToString();
                model.address = ds.Tables[0].Rows[0]["address"].ToString();
                model.postcord = ds.Tables[0].Rows[0]["postcord"].ToString();
                model.company = ds.Tables[0].Rows[0]["company"].ToString();
                model.city = ds.Tables[0].Rows[0]["city"].ToString();
                model.password = ds.Tables[0].Rows[0]["password"].ToString();
                model.answer = ds.Tables[0].Rows[0]["answer"].ToString();
                if (ds.Tables[0].Rows[0]["regdate"].ToString() != "")
                {
                    model.regdate = ds.Tables[0].Rows[0]["regdate"].ToString();
                }
                if (ds.Tables[0].Rows[0]["User_Type"].ToString() != "")
                {
                    model.User_Type = int.Parse(ds.Tables[0].Rows[0]["User_Type"].ToString());
                }
                model.usernames = ds.Tables[0].Rows[0]["usernames"].ToString();
                model.Areaid = ds.Tables[0].Rows[0]["Areaid"].ToString();
                model.Line_Num = ds.Tables[0].Rows[0]["Line_Num"].ToString();
                model.c_code = ds.Tables[0].Rows[0]["c_code"].ToString();
                model.descr = ds.Tables[0].Rows[0]["descr"].ToString();
                if (ds.Tables[0].Rows[0]["user_status"].ToString() != "")
                {
                    model.user_status = int.Parse(ds.Tables[0].Rows[0]["user_status"].ToString());
                }
                model.CHECKCODE = ds.Tables[0].Rows[0]["CHECKCODE"].ToString();
                model.UNAME = ds.Tables[0].Rows[0]["UNAME"].ToString();
                if (ds.Tables[0].Rows[0]["COMMENCE"].ToString() != "")
                {
                    model.COMMENCE = int.Parse(ds.Tables[0].Rows[0]["COMMENCE"].ToString());
                }
                model.ipaddress = ds.Tables[0].Rows[0]["ipaddress"].ToString();
                if (ds.Tables[0].Rows[0]["deltype"].ToString() != "")
                {
                    model.deltype = int.Parse(ds.Tables[0].Rows[0]["deltype"].ToString());
                }
                if (ds.Tables[0].Rows[0]["delreason"].ToString() != "")
                {
                    model.delreason = int.Parse(ds.Tables[0].Rows[0]["delreason"].ToString());
                }
                if (ds.Tables[0].Rows[0]["deldate"].ToString() != "")
                {
                    model.deldate = ds.Tables[0].Rows[0]["deldate"].ToString();
                }
                model.delmemo = ds.Tables[0].Rows[0]["delmemo"].ToString();
                model.UserCode1 = ds.Tables[0].Rows[0]["UserCode1"].ToString();
                model.UserCode2 = ds.Tables[0].Rows[0]["UserCode2"].ToString();

                return model;
            }
            else
            {
                // A user name with no match gives null, not an empty model.
                return null;
            }
        }
		/// <summary>
		/// 获得数据列表
		/// </summary>
		public DataSet GetList()
		{
			// The empty array still goes to RunProcedure, so the procedure runs with no arguments
			// and its whole result comes back as the DataSet named "ds".
			SqlParameter[] parameters = {  };
			return MainDAC.RunProcedure("UP_users_GetList",parameters,"ds");
		}

        /// <summary>
        /// Fetches one page of the users table through the general paging procedure
        /// UP_GetRecordByPage.
        /// </summary>
        public DataSet GetList(int PageSize, int PageIndex, string strWhere)
        {

            SqlParameter[] parameters = {                    
                    new SqlParameter("@tblName", SqlDbType.VarChar, 255),
					new SqlParameter("@fldName", SqlDbType.VarChar,255),
					new SqlParameter("@PageSize", SqlDbType.Int),
					new SqlParameter("@PageIndex", SqlDbType.Int),
                    new SqlParameter("@IsReCount",SqlDbType.Bit),
                    new SqlParameter("@OrderType", SqlDbType.Bit),
					new SqlParameter("@strWhere", SqlDbType.VarChar,1000)};
            // The table name "users" and key field "id" are fixed, and IsReCount and OrderType are
            // both 0. PageSize, PageIndex and strWhere pass through unchecked, so zero or negative
            // page values reach the procedure as given. A strWhere longer than the declared 1000
            // characters is cut to that size by SqlClient.
            parameters[0].Value = "users";
            parameters[1].Value = "id";
            parameters[2].Value = PageSize;
            parameters[3].Value = PageIndex;
            parameters[4].Value = 0;
            parameters[5].Value = 0;
            parameters[6].Value = strWhere;	
            return MainDAC.RunProcedure("UP_GetRecordByPage", parameters, "ds");
        }

        public int IsCanDoActive(string _appcode, int _user_type, string _user_id, string _checkcode, string _line_num)
        {
            SqlParameter[] parameters ={
					new SqlParameter("@AppCode", SqlDbType.VarChar,20),
					new SqlParameter("@User_ID", SqlDbType.VarChar,80),       
                    new SqlParameter("@CheckCode", SqlDbType.VarChar,20),
                    new SqlParameter("@User_Type",SqlDbType.Int),
                    new SqlParameter("@line_num",SqlDbType.VarChar,30),
                    new SqlParameter("@Flag",SqlDbType.Int)   
                                   };
            // The argument order differs from the parameter order: _checkcode fills index 2 and
            // _user_type fills index 3. Keep these pairings when adding parameters.
            parameters[0].Value = _appcode;
            parameters[1].Value = _user_id;
            parameters[2].Value = _checkcode;
            parameters[3].Value = _user_type;
            parameters[4].Value = _line_num;
            parameters[5].Direction = ParameterDirection.Output;
            try
            {
                MainDAC.RunProcedure("UP_Sys_User_IsCanDoActive", parameters, out _);
                // An unset or DBNull flag makes the parse throw, which ends in the catch below.
                return int.Parse(parameters[5].Value.ToString());
            }
            catch
            {
                return 4;
            }
        }
		#endregion  成员方法
	}
        #endregion
}
