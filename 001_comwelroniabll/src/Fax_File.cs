using System.Data.SqlClient;

using com.welronia.SQLServerDAL;
using SysCls;

namespace com.welronia.bll
{
	/// <summary>
	/// 此类为传真业务逻辑接口
	/// </summary>
	public class Fax_File
	{
		//构造函数
		/// <summary>
		/// 构造函数
		/// </summary>
		public Fax_File()
		{
		}
	}
}
