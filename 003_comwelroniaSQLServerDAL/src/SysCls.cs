namespace SysCls
{
	/// <summary>
	/// 公共方法
	/// </summary>
	public class Common
	{
		/// <summary>
		/// 放在 '…' 里的值：单引号写成两个，整个值仍是一个字符串
		/// </summary>
		public static string CheckSQL(string str)
		{
			if (str == null)
				return "";
			return str.Replace("'", "''");
		}
	}
}
