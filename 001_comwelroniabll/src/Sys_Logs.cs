using com.welronia.Model;

namespace com.welronia.bll
{
	/// <summary>
	/// 系统日志
	/// </summary>
	public class Sys_Logs
	{
		public Sys_Logs()
		{
		}

		/// <summary>
		/// 添加系统日志
		/// </summary>
		public static void AddLogs( string appname , string clsname , string _function , string errorcode , string msg )
		{
		}
	}
}
