/*
 * Checks an administrator's id and password against the tabuser table and reports the outcome in a
 * ReturnInfo, building the query in the StrWhere field inherited from Common.
 */
using System;
using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using com.welronia.Model;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 系统管理员信息
	/// </summary>
	public class Admin_User : Common
	{
		private com.welronia.Model.ReturnInfo _result = null;

		public Admin_User()
		{
		}

		/// <summary>
		/// 验证管理员
		/// </summary>
		public com.welronia.Model.ReturnInfo IsAdmin_User( string _user_id , string _pw )
		{
			_result = new com.welronia.Model.ReturnInfo();
			// Sts set to true marks failure; an empty id or password fails before any query runs.
			if( _user_id.Equals("") || _pw.Equals("") )
			{
				_result.Sts = true;
				_result.ErrInfo = "用户名或密码不能为空！";
				return _result;
			}

			// Both values pass through SysCls.Common.CheckSQL before being spliced into the where
			// clause.
			StrWhere = " where uid='"+SysCls.Common.CheckSQL( _user_id )+"' and pwd='"+SysCls.Common.CheckSQL( _pw )+"'";
			if( !MainDAC.Aft_Exists( "tabuser" , StrWhere ) )
			{
				_result.Sts = true;
				_result.ErrInfo = "用户名或密码不正确！";
				return _result;
			}

			// Success returns the new ReturnInfo without setting Sts or ErrInfo.
			return _result;
		}
	}
}
