namespace com.welronia.IDAL
{
	/// <summary>
	/// 接口层:SysCommonServerList 服务器列表
	/// </summary>
	public interface ISysCommonServerList
	{
		int Add(string _user_id, string _pwd, com.welronia.Model.SysCommonServerList model);
		int Update(string _user_id, string _pwd, com.welronia.Model.SysCommonServerList model);
		int Delete(string _user_id, string _pwd, int ServerID);
		com.welronia.Model.SysCommonServerList GetModel(int ServerID);
	}
}
