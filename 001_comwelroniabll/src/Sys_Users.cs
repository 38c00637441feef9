using System;
using System.Data;
using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 用户基础数据
	/// </summary>
	public class Sys_Users : Common
	{
		//构造函数
		/// <summary>
		/// 构造函数
		/// </summary>
		public Sys_Users()
		{
			//实体对象
			DALA = new Sys_User();
			ModelA = new com.welronia.Model.Sys_User();
			DALB = new Reg_User();
			ModelB = new com.welronia.Model.Reg_User();
			DALC = new Agent();
		}

		protected int _result=0; //验证结果 0 失败 1 成功 2 冻结 3余额不足 4欠费停机
		protected com.welronia.Model.UserInfo _info = new com.welronia.Model.UserInfo(); //用户信息

		protected Sys_User DALA = null;
		protected com.welronia.Model.Sys_User ModelA = null;
		protected Reg_User DALB = null;
		protected Agent DALC = null;
		protected com.welronia.Model.Reg_User ModelB = null;

		/// <summary>
		/// 在线开户接口
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_model">用户详细资料</param>
		/// <returns>0失败 其他成功</returns>
		public int OpenRegUser( string _appcode , com.welronia.Model.Reg_User _model )
		{
			try
			{
				return DALB.Add( _model );
			}
			catch( Exception )
			{
				return 0;
			}
		}

		/// <summary>
		/// 在线开户接口
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_model">用户详细资料</param>
		/// <returns>0失败 其他成功</returns>
		public int OpenTestUser( string _appcode , com.welronia.Model.Sys_User _model )
		{
			int rows=0;
			
			ModelB = TranAToB( _model );
			ModelB.CHECKCODE = "";
			rows = OpenRegUser( _appcode ,  ModelB  );
			if( rows != 0 )
			{
				rows = DoActive( _appcode , _model );
			}
			else
			{
				rows = 0;
			}
			return rows;
		}

		/// <summary>
		/// 在线开户接口
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_model">用户详细资料</param>
		/// <returns>0失败 其他成功</returns>
		public int OpenFornalUser( string _appcode , com.welronia.Model.Sys_User _model )
		{
			string strUserID="";
			int rows=0;
			
			ModelB = TranAToB( _model );
			ModelB.CHECKCODE = "";
			strUserID = ModelB.username;
			rows = OpenRegUser( _appcode ,  ModelB  );
			if( rows != 0 )
			{
				rows = DoActive( _appcode , _model );
				if( rows == 1 )
				{
					rows = DoFornal( strUserID );
				}
				else
				{
					rows = 0;
				}
			}
			else
			{
				rows = 0;
			}
			return rows;
		}		

		/// <summary>
		/// 激活用户
		/// </summary>
		/// <param name="_model">用户资料</param>
		/// <returns>0没有找激活码没注册 其他成功</returns>
		public int DoActive( string _appcode , com.welronia.Model.Sys_User _model )
		{
			int rows=0;
			
			rows = DALB.IsCanDoActive( _appcode , _model.USER_TYPE , _model.USER_ID , _model.CheckCode , _model.LINE_NUM );
			if( !rows.Equals(0) )
			{
				return rows;
			}
			else
			{
				return DALB.DoActive( _model );
			}
		}

		/// <summary>
		/// 激活用户
		/// </summary>
		public int DoFornal( string _userid )
		{
			return DALA.DoFornal( _userid );
		}

		/// <summary>
		/// 用户状态控制
		/// </summary>
		/// <param name="userid">用户编号</param>
		/// <param name="_pw">密码</param>
		/// <param name="freeze">是否冻结 1冻结 0解冻</param>
		/// <param name="flag">操作类型</param>
		/// <param name="refid">操作原因编号</param>
		public int DoFreeze( string userid , string _pw , int freeze , int flag , string refid , string appcode , string serveraddr )
		{
			return 0;
		}

		/// <summary>
		/// 获取用户余额、告警条件
		/// </summary>
		/// <param name="_pw">密码</param>
		public com.welronia.Model.UserInfo GetUserBanlance( string _agent , string _pw , string _user_id , string appcode , string serveraddr)
		{
			int agentStatus=0;
			com.welronia.Model.Sys_User model = new com.welronia.Model.Sys_User();
			
			agentStatus = CheckAgentUser( _agent , _pw , _user_id , 1 );
			switch( agentStatus )
			{
				case 1:
					model = DALA.GetModel( _user_id );
					if( model == null )
					{
						_info = null;
					}
					else
					{
						if( _info == null )
						{
							_info = new com.welronia.Model.UserInfo();
						}
						_info.Balance = model.BALANCE;
						_info.Total_Recharge_Value = model.TOTAL_RECHARGE_VALUE;
						_info.TOTAL_USED_VALUE=model.TOTAL_USED_VALUE;
						_info.Freeze = model.FREEZE;
						_info.User_ID = _user_id;
					}
					break;
				case 2:
					_info = null;
					break;
				default:
					_info = null;
					break;
			}
			return _info;
		}
		
		/// <summary>
		/// 根据分机号码返回主件号码 _cls 0分机 1直播 
		/// </summary>
		/// <param name="_name">传真号或用户名</param>
		/// <returns>''空 其他成功 成功的是返回用户名</returns>
		public string GetOtherName( string _appcode , string _name , int cls)
		{
			return DALA.GetOtherName( _name , cls );
		}		
		
		/// <summary>
		/// 根据分机号码返回主件号码 _cls 0分机 1直播 
		/// </summary>
		/// <param name="_name">传真号或用户名</param>
		/// <returns>''空 其他成功 成功的是返回用户名</returns>
		public string GetOtherName( string _name , int cls)
		{
			return DALA.GetOtherName( _name , cls );
		}		
		/// <summary>
		/// 校验子账户的数据
		/// </summary>
		/// <param name="cls">0分机 1直播户</param>
		public int CheckAgentUser( string _agent , string _pw , string _user_id , int cls )
		{
			return DALC.CheckAgentUser( _agent , _pw , _user_id , cls );
		}
		/// <summary>
		/// 首先校验母账户，然后校验子账户，运行获取数据
		/// </summary>
		/// <param name="cls">0分机 1直播户</param>
		/// <returns>返回''空标示分机账户不可用 非空是直播户</returns>
		public string CheckAgentUserReturnUserID( string _agent , string _pw , string _user_id , int cls )
		{
			if( DALC.CheckAgentUser( _agent , _pw , _user_id , cls ).Equals(1) )
			{
				if( cls.Equals(1) )
					return _user_id; //如果是直播户，则直接返回账号
				else
					return GetOtherName( _user_id , cls ); //说明是分机
			}
			else
			{
				return "";
			}
		}
		
		/// <summary>
		/// 检查发送传真是否属于此用户 flag: 0不存在 1群发记录 2单发记录
		/// </summary>
		public bool CheckUserFax( string _username , string _faxid , ref int flag )
		{
			bool exists = false;
			string condition="";
			
			flag = 0;			
			try
			{
				condition = "  where ID = '"+SysCls.Common.CheckSQL( _faxid )+"' and user_id='"+SysCls.Common.CheckSQL( _username )+"'";
				exists = MainDAC.Aft_Exists( " SendFax " , condition );
				if( !exists )
				{
					exists = MainDAC.Aft_Exists( " SendFaxb " , condition );
					if( exists )
					{
						flag = 1;
					}
				}
				else
				{
					flag = 2;
				}
			}
			catch{}

			return exists;
		}
		/// <summary>
		/// 增加用户编码
		/// </summary>
		public int Add_UserID( com.welronia.Model.Sys_User _model )
		{
			return DALA.Add( _model );
		}

		/// <summary>
		/// 增加用户
		/// </summary>
		public int Add_Users( com.welronia.Model.Reg_User _model )
		{
			return DALB.Add( _model );
		}

		/// <summary>
		/// 将Sys_User转换成注册Reg_User结构
		/// </summary>
		/// <param name="_model">Sys_User结构</param>
		/// <returns>需要的结构</returns>
		protected com.welronia.Model.Reg_User TranAToB( com.welronia.Model.Sys_User _model )
		{
			com.welronia.Model.Reg_User model = new com.welronia.Model.Reg_User();

			model.username = _model.USER_ID;
			model.password = _model.PASSWD;
			model.tel = _model.tel_num;
			model.mobilenum = _model.MOBILE_NUM;
			model.email = _model.EMAIL_ADDR;
			model.address = _model.USER_ADDR;
			model.company = _model.SenderCompany;
			model.usernames = _model.true_name;
			model.Areaid = _model.AREAID;
			model.Line_Num = _model.LINE_NUM;
			model.c_code = _model.C_CODE;
			model.descr = _model.REMARK;
			model.user_status = _model.USER_STATUS;
			model.CHECKCODE = "";
			model.UNAME = _model.UNAME;
			
			return model;
		}

		/// <summary>
		/// 校验用户账户信息
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_user_id">用户编码</param>
		/// <param name="_pw">密码</param>
		/// <returns>0-失败 1-成功 2-冻结 3-余额不足 4-欠费停机 10-密码不正确</returns>
		public int CheckSysUser( string _appcode , string _user_id , string _pw )
		{
			return DALA.DoCredit( _user_id , _pw );
		}

		/// <summary>
		/// 获取用户账户信息
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_user_id">用户编码</param>
		/// <param name="_pw">密码</param>
		public com.welronia.Model.UserInfo GetUserInfo( string _appcode , string _user_id , string _pw )
		{
			_result = DALA.DoCredit( _user_id , _pw );
			if( _result != 1 )
			{
				return null;
			}
			else
			{
				_info = DALA.GetUserInfo( _user_id , "0" );
				return _info;
			}
		}

		/// <summary>
		/// 获取用户账户信息
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_user_id">用户编码</param>
		/// <param name="_pw">密码</param>
		public com.welronia.Model.UserInfo GetUserInfo( string _appcode , string _user_id , string _pw , string _actioncode )
		{
			_result = DALA.DoCredit( _user_id , _pw );
			if( _result != 1 )
			{
				return null;
			}
			else
			{
				_info = DALA.GetUserInfo( _user_id , _actioncode );
				return _info;
			}
		}
		
		/// <summary>
		/// 更新通知设置
		/// </summary>
		/// <param name="userid">用户编号</param>
		/// <param name="flag1">剩余条数提醒</param>
		/// <param name="flag2">打印报告</param>
		/// <param name="flag3">自动接收</param>
		/// <param name="flag4">接收重复</param>
		/// <param name="flag5">黑名单</param>
		/// <param name="mobile">手机号</param>
		public int Update_Config_Sms( string appcode , string userid , int flag1 , int flag2 , int flag3 , int flag4 , int flag5 , string mobile )
		{
			return DALA.Update_Config_Sms( appcode , userid , flag1 , flag2 , flag3 , flag4 , flag5 , mobile );
		}

		/// <summary>
		/// 更新Email
		/// </summary>
		/// <param name="appcode">会话编码</param>
		/// <param name="userid">用户编码</param>
		/// <param name="clsid">1 短信通知Email  2 传真推送Email 3 Email推送传真</param>
		/// <param name="email">邮件地址</param>
		public int Update_Config_Email( string appcode , string userid , int clsid , string email )
		{
			return DALA.Update_Config_Email( appcode , userid , clsid , email );
		}

		/// <summary>
		/// 修改登录密码
		/// </summary>
		/// <param name="appcode">会话编码</param>
		/// <param name="userid">用户编码</param>
		/// <param name="oldpw">原始密码 -10 密码不正确</param>
		/// <param name="newpw">新密码</param>
		/// <param name="clsid">5手机登录密码 10账户登录密码</param>
		public int UpdatePassWord( string appcode , string userid , string oldpw , string newpw , int clsid )
		{
			return DALA.UpdatePassWord( userid , oldpw , newpw , clsid );
		}

		/// <summary>
		/// 更新个人资料
		/// </summary>
		public int Update_Config_Person( string appcode , com.welronia.Model.UserInfo model )
		{
			return DALA.Update_Config_Person( appcode , model );
		}
		
		
		/// <summary>
		/// 增加黑名单
		/// </summary>
		public int Add_User_BlackBook( string _appcode , com.welronia.Model.Sys_User_BlackBook model )
		{
			return DALA.Add_User_BlackBook( _appcode , model );
		}

		/// <summary>
		/// 删除黑名单
		/// </summary>
		public int Delete_User_BlackBook( string _appcode , string _user_id , int _id , int _flag )
		{
			return DALA.Delete_User_BlackBook( _appcode , _user_id , _id , _flag );
		}
		
		/// <summary>
		/// 获取黑名单
		/// </summary>
		public DataSet Get_User_BlackBook( string _appcode , string _user_id )
		{
			return DALA.Get_User_BlackBook( _appcode , _user_id );
		}
	}
}
