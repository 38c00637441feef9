using System;
using System.Data;
using System.Text;
using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using com.welronia.Model;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 传真发送接口
	/// </summary>
	public class Fax_Send : Common
	{
		//构造函数
		/// <summary>
		/// 构造函数
		/// </summary>
		public Fax_Send()
		{
			//实体对象
			DALA = new com.welronia.SQLServerDAL.Fax_Send();
			ModelA = new com.welronia.Model.Fax_Send();
		}

		protected com.welronia.SQLServerDAL.Fax_Send DALA = null;
		protected com.welronia.Model.Fax_Send ModelA = null;

		
		/// <summary>
		/// 传真内部发送判断，内部发送接收号码走局域网 返回0 不是局域网传送 >0 返回内部传送的票据流水编号
		/// </summary>
		/// <param name="_fax_num">发送号码</param>
		public int Do_CheckInnerSend( string _fax_num )
		{
			return DALA.Do_CheckInnerSend( _fax_num );
		}
		
		
		/// <summary>
		/// 根据服务器IP获取所有需要传送的资源 -1数据库错误 0传真机没有连接 >0传真机繁忙
		/// </summary>
		/// <param name="_ip">当前发送服务器IP</param>
		/// <returns>数据集</returns>
		public DataSet GetTranFileListByServerIP( string _ip )
		{
			return DALA.GetTranFileListByServerIP( _ip );
		}

		/// <summary>
		/// 文件传送处理 用户上传的文件路径（SendFax字段） 远程服务器文件路径 (SendFaxb)
		/// </summary>
		/// <param name="_fax_file">用户上传的文件路径（SendFax字段）</param>
		/// <param name="_remote_file">设置传送状态 -1 数据库错误  0 文件移动失败 >0 成功</param>
		public int SetTranFileStatus( string _fax_file , string _remote_file , int _send_status , int _reason , int _pages )
		{
			return DALA.SetTranFileStatus( _fax_file , _remote_file , _send_status , _reason , _pages ) ;
		}

		/// <summary>
		/// 文件传送处理 用户上传的文件路径（SendFax字段） 远程服务器文件路径 (SendFaxb)
		/// </summary>
		/// <param name="_fax_file">用户上传的文件路径（SendFax字段）</param>
		public int SetTranSendStatus( string _fax_file )
		{
			return DALA.SetTranSendStatus( _fax_file ) ;
		}
		
		/// <summary>
		/// 文件传送处理 用户上传的文件路径（SendFax字段） 远程服务器文件路径 (SendFaxb) 单发根据批次号
		/// </summary>
		public int SetSendStatusByBatchNo( string  _batchno , int _sts )
		{
			return DALA.SetSendStatusByBatchNo( _batchno , _sts ) ;
		}
		
		/// <summary>
		/// 根据IP返回传真接收后发送列表 IP 当前发送服务器IP
		/// </summary>
		public DataSet GetRecvToSendListByServerIP( string _ip )
		{
			return DALA.GetRecvToSendListByServerIP( _ip );
		}

		/// <summary>
		/// 单发传真发送服务器查询待发送文档
		/// </summary>
		public DataSet GetWaitSendListByServerIP( string _ip )
		{
			return DALA.GetWaitSendListByServerIP( _ip );
		}
		
		/// <summary>
		/// 获取传真任务信息
		/// </summary>
		/// <param name="_agent">分机账户</param>
		/// <param name="_pw">密码</param>
		/// <param name="_user_id">母账户</param>
		/// <param name="_id">任务编号 可空</param>
		/// <param name="_clsid">1 单发 2群发</param>
		/// <returns>任务资料</returns>
		public DataSet GetSingleFaxInfo( string _agent , string _pw , string _user_id , string _id , int _clsid , ref string _errcode )
		{
			DataSet ds=null;
			Sys_Users objA = new Sys_Users();  //用户资料
			int agentStatus=0; //账户状态
			string condition="";

			try
			{
				if( _agent.Equals("") && _user_id.Equals("") && _id.Equals("") )
				{					 
					_errcode = "201"; //参数错误
					return null;
				}

				agentStatus = objA.CheckAgentUser( _agent , _pw , _user_id , 1 );
				if( CheckIDList( _id ).Equals("") )
					condition = " where user_id='"+SysCls.Common.CheckSQL( _user_id )+"'";
				else
					condition = " where id in("+CheckIDList( _id )+") and user_id='"+SysCls.Common.CheckSQL( _user_id )+"'";
				switch( agentStatus )
				{
					case 1:
						ds = GetTabDate_List( "sendfax" , "ID,USER_FILE,isnull(SENT_PAGES,0) as SENT_PAGES,isnull(SECONDS,0) as SECONDS,isnull(USED_VALUE,0) as USED_VALUE,SEND_STATUS,isnull(FAILED_REASON,0) as FAILED_REASON,AppCode,BatchNo,OrderID" , condition ,"" );
						if( ds.Tables[0].Rows.Count < 1 )
							ds = null;
						break;
					case 2:
						_errcode = "211";  //子账户不可用
						break;
					default:
						_errcode = "212"; //账户不可用
						break;
				}
			}
			catch
			{
				_errcode = "211";
				ds = null;
			}
			return ds;
		}	
		
		/// <summary>
		/// 获取群发任务信息
		/// </summary>
		/// <param name="_agent">分机账户</param>
		/// <param name="_pw">密码</param>
		/// <param name="_user_id">母账户</param>
		/// <param name="_batchno">批次号</param>
		/// <param name="_id">明细编号 可空</param>
		/// <returns>任务资料</returns>
		public DataSet GetMultiFaxInfo( string _agent , string _pw , string _user_id , string _batchno , string _id , int _clsid , ref string _errcode )
		{
			DataSet ds=null;
			Sys_Users objA = new Sys_Users();  //用户资料
			int agentStatus=0; //账户状态
			string condition="";
			string tablename="sendfax";  //缺省为单发表
			
			try
			{
				if( _agent.Equals("") && _user_id.Equals("") && _batchno.Equals("") && _id.Equals("") )
				{					 
					_errcode = "201"; //参数错误
					return null;
				}

				agentStatus = objA.CheckAgentUser( _agent , _pw , _user_id , 1 );
				switch( _clsid )
				{
					case 1:
						break;
					case 2:
						tablename = "sendfaxb";
						break;
					default:
						_errcode = "201"; //参数错误
						return null;
				}
				if( _id.Equals("") || _id == null )
				{
					condition = " where user_id='"+SysCls.Common.CheckSQL( _user_id )+"' and BatchNo='"+SysCls.Common.CheckSQL( _batchno )+"'";
				}
				else
				{
					condition = " where OrderID in("+CheckIDList( _id )+") and user_id='"+SysCls.Common.CheckSQL( _user_id )+"' and BatchNo='"+SysCls.Common.CheckSQL( _batchno )+"'";
				}
				switch( agentStatus )
				{
					case 1:
						ds = GetTabDate_List( tablename , "ID,USER_FILE,isnull(SENT_PAGES,0) as SENT_PAGES,isnull(SECONDS,0) as SECONDS,isnull(USED_VALUE,0) as USED_VALUE,SEND_STATUS,isnull(FAILED_REASON,0) as FAILED_REASON,AppCode,BatchNo,OrderID" , condition ,"" );
						if( ds.Tables[0].Rows.Count < 1 )
							ds = null;
						break;
					case 2:
						_errcode = "211";  //子账户不可用
						break;
					default:
						_errcode = "212"; //账户不可用
						break;
				}
			}
			catch
			{
				ds = null;
			}
			return ds;
		}

		/// <summary>
		/// 过滤编号列表，只保留数字和逗号
		/// </summary>
		private static string CheckIDList( string _idlist )
		{
			StringBuilder sb = new StringBuilder();
			if( _idlist == null )
				return "";
			foreach( char ch in _idlist )
			{
				if( ( ch >= '0' && ch <= '9' ) || ch == ',' )
					sb.Append( ch );
			}
			return sb.ToString();
		}
		
		/// <summary>
		/// 更新发送状态
		/// </summary>
		public int Do_UpdateReturnInfo_ByAppCodeAndID( string _appcode , int _id )
		{
			return DALA.Do_UpdateReturnInfo_ByAppCodeAndID( _appcode , _id );
		}

		/// <summary>
		/// 获取传真列表 单发
		/// </summary>
		public DataSet Get_Fax99Clinet_FaxInfo(  string _user_id , string _batchno , string _idlist )
		{
			return DALA.Get_Fax99Clinet_FaxInfo( _user_id , _batchno , _idlist );
		}

		/// <summary>
		/// 获取接收箱的数据
		/// </summary>
		/// <param name="user_id">用户编码</param>
		/// <param name="sdate">开始时间</param>
		/// <param name="edate">结束时间</param>
		/// <param name="flag">1-全部传真 2-未读传真 3-已读传真</param>
		public DataSet Get_Fax99Clinet_RecvFaxList( string user_id , string sdate , string edate , int flag )
		{
			return DALA.Get_Fax99Clinet_RecvFaxList( user_id , sdate , edate , flag );
		}

		/// <summary>
		/// 获取接收箱里的传真文件
		/// </summary>
		/// <param name="_id">编号</param>
		public DataSet Get_Fax99Clinet_RecvFaxInfo( int _id )
		{
			return DALA.Get_Fax99Clinet_RecvFaxInfo( _id );
		}
		
		/// <summary>
		/// 发送箱
		/// </summary>
		/// <param name="actioncode">5查询发送中的 10查询成功发送的 15等待审核的 25 待发送的 30 发送异常的 35 全部</param>
		/// <param name="isvoice">0 等于SENDFAX的数据 1等于SENDFAXB的数据  2 等于SENDVOICE 3 all </param>
		public DataSet GetTotayList( string _appcode , string user_id , int actioncode , int isvoice , int pagesize , int pageindex  , ref int rows , ref int pages )
		{
			return DALA.GetTotayList( user_id , actioncode , isvoice , pagesize , pageindex  , ref rows , ref pages );
		}

		/// <summary>
		/// isvoice:0 等于SENDFAX的数据 1等于SENDFAXB的数据  2 等于SENDVOICE
		/// actioncode 5查询发送中的 10查询成功发送的 15等待审核的 25 待发送的 30 发送异常的 35 全部
		/// condition 应该为“WHERE InTime > getdate()-1"
		/// </summary>
		public DataSet GetHistoryList( string _appcode , string user_id , int actioncode , int isvoice , int pagesize , int pageindex , string condition , ref int rows , ref int pages )
		{
			return DALA.GetHistoryList( user_id , actioncode , isvoice , pagesize , pageindex  , condition ,  ref rows , ref pages );
		}



		/// <summary>
		/// 获取并发数据
		/// </summary>
		public void GetSingleSendServer( ref string serverip , ref int fileCount )
		{
			DataSet ds = null;
			try
			{
				ds = DALA.GetSingleSendServer();
				serverip = ds.Tables[0].Rows[0]["AppUrl"].ToString();
				fileCount = int.Parse(ds.Tables[0].Rows[0]["FileCount"].ToString());
			}
			catch
			{
				serverip = "";
				fileCount = 0;
			}
		}
		
		/// <summary>
		/// 增加发送传真文档
		/// </summary>
		/// <param name="_model">实体</param>
		public int Add( com.welronia.Model.Fax_Send _model )
		{
			try
			{
				return DALA.Add( _model );
			}
			catch
			{
				return 0;
			}
		}
		
		/// <summary>
		/// 内部传真发送 0失败 否则成功
		/// </summary>
		public int Do_InnerSend( int _id )
		{
			return DALA.Do_InnerSend( _id );
		}

		/// <summary>
		/// 删除用户传真
		/// </summary>
		/// <param name="_appcode">应用编码</param>
		/// <param name="_user_id">用户编码</param>
		/// <param name="_day">删除几天前的数据</param>
		/// <param name="_src">0发送 1接收</param>
		/// <param name="_obj">0 传真机 1个人</param>
		/// <param name="_batch">0普通 1定时 2群发</param>
		/// <param name="_voice">0传真 1群发语音 2cid语音 3验证码语音 99所有语音</param>
		/// <param name="_id">传真编号，为空值时删除此用户的所有传真</param>
		/// <returns>删除数量</returns>
		public int Do_DelFrom_DelBox_ByUserID( string _appcode , string _user_id , int _day , int _src , int _obj , string _id , int _batch , int _voice )
		{
			return DALA.Do_DelFrom_DelBox_ByUserID( _appcode , _user_id , _day , _src , _obj , _id , _batch , _voice );
		}
	}
}
