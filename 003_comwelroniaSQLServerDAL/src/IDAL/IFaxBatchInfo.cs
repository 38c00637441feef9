namespace com.welronia.IDAL
{
	/// <summary>
	/// 接口层:FaxBatchInfo 批次
	/// </summary>
	public interface IFaxBatchInfo
	{
		int Add(com.welronia.Model.FaxBatchInfo model);
		string CreateNewBatchNo(string user_id, int clsid);
	}
}
