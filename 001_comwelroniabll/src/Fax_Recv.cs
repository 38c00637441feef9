/*
 * Fetches received faxes for an account and forwards blacklist filtering and push-status updates
 * to the Fax_Recv DAL. GetReceiveFaxInfo resolves the account from the fax number when no user id
 * is given, checks the credentials with Sys_Users.CheckAgentUser, builds a where clause from the
 * optional filters and reads recvfax through the inherited GetTabDate_List. Failures return a null
 * DataSet, with an error code in _errcode.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using com.welronia.Model;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 传真接收接口
	/// </summary>
	public class Fax_Recv : Common
	{
		//构造函数
		/// <summary>
		/// 构造函数
		/// </summary>
		public Fax_Recv()
		{
			//实体对象
			objDAL = new com.welronia.SQLServerDAL.Fax_Recv();
		}

		private com.welronia.SQLServerDAL.Fax_Recv objDAL = null;

		/// <summary>
		/// 黑名单过滤
		/// </summary>
		/// <param name="_user_id">母账户</param>
		public void DoFilterBy_BlackList( string _user_id )
		{
			objDAL.DoFilterBy_BlackList( _user_id );
		}

		/// <summary>
		/// 获取接收传真
		/// </summary>
		/// <param name="_agent">分机号(可不为空)</param>
		/// <param name="_user_id">母账户(可不为空)</param>
		/// <param name="_pw">密码</param>
		/// <param name="_caller_num">接收传真号码(可为空)</param>
		/// <param name="_fax_num">对方传真号(可为空)</param>
		/// <param name="_starttime">查询开始时间(可为空)</param>
		/// <param name="endtime">查询结束时间(可为空)</param>
		/// <param name="_errcode">返回错误码</param>
		public DataSet GetReceiveFaxInfo( string _agent , string _pw , string _user_id , string _caller_num , string _fax_num , string _starttime , string endtime , ref string _errcode )
		{
			DataSet ds=null;
			Sys_Users objA = new Sys_Users();  //用户资料
			int agentStatus=0; //账户状态
			string condition="";
			string tablename="recvfax";
			
			try
			{
				// At least one of user id or fax number is required; both empty gives code 201.
				if( _user_id.Equals("") && _fax_num.Equals("") )
				{					 
					_errcode = "201"; //参数错误
					return null;
				}
				//如果为空，则通过自己的传真账户来获取
				if( _user_id.Equals("") )
				{
					// An empty name from GetOtherName means no account matches the fax number,
					// reported as 215.
					_user_id = objA.GetOtherName( _fax_num , 2 );
					if( _user_id.Equals("") )
					{
						_errcode = "215"; //找不到传真账户
						return null;
					}
				}

				// Only status 1 runs the query; 2 reports 211 and any other value 212.
				agentStatus = objA.CheckAgentUser( _agent , _pw , _user_id , 1 );
				// Each optional filter is appended only when non-empty; a start time alone adds
				// just the recv_time >= condition.
				condition = " where user_id='"+SysCls.Common.CheckSQL( _user_id )+"'";
				if( !_caller_num.Equals("") )
					condition = condition +" and caller_id='"+SysCls.Common.CheckSQL( _caller_num )+"'";
				if( !_starttime.Equals("") )
					condition = condition +" and recv_time >='"+ SysCls.Common.CheckSQL( _starttime )+"'";
				if( !endtime.Equals("") )
					condition = condition +" and recv_time <='"+ SysCls.Common.CheckSQL( endtime )+"'";
				
				switch( agentStatus )
				{
					case 1:
						ds = GetTabDate_List( tablename , "ID,Line_Num,Caller_ID,IsNull(Recv_Pages,0) as Recv_Pages,Recv_Time" , condition , "" );
						// An empty result returns null without setting _errcode.
						if( ds.Tables[0].Rows.Count < 1 )
							ds = null;
						break;
					case 2:
						_errcode = "211"; //子账户不可用
						break;
					default:
						_errcode = "212"; //账户不可用
						break;
				}
			}
			catch
			{
				// Any exception, including a null DataSet from GetTabDate_List or a null argument,
				// reports 211.
				_errcode = "211";
				ds = null;
			}
			return ds;
		}	

		/// <summary>
		/// 更新推送Email状态
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_id">传真编号</param>
		public int Do_UpdatePushFax_ByAppCodeAndID( string _appcode , int _id )
		{
			return objDAL.Do_UpdatePushFax_ByAppCodeAndID( _appcode , _id );
		}
	}
}
