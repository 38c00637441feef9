/*
 * Passes group SMS records to the Sms_Multi DAL, which the constructor creates once per instance.
 */
using com.welronia.Model;
using com.welronia.SQLServerDAL;

namespace com.welronia.bll
{
	/// <summary>
	/// 短信集群群发
	/// </summary>
	public class SMS
	{
		private com.welronia.SQLServerDAL.Sms_Multi DAL = null;

		public SMS()
		{
			DAL = new com.welronia.SQLServerDAL.Sms_Multi();
		}

		/// <summary>
		/// 添加短信信息
		/// </summary>
		/// <param name="model">实体类</param>
		public void Add( com.welronia.Model.Sms_Multi model )
		{
			DAL.Add( model ); 
		}

	}
}
