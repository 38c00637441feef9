namespace com.welronia.IDAL
{
	/// <summary>
	/// 接口层:SysUserAgentChargeLog 充值日志
	/// </summary>
	public interface ISysUserAgentChargeLog
	{
		string Add(com.welronia.Model.SysUserAgentChargeLog model);
		int Update(com.welronia.Model.SysUserAgentChargeLog model);
		int Delete(string GUID);
		com.welronia.Model.SysUserAgentChargeLog GetModel(string GUID);
	}
}
