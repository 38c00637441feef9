using System.Data;

namespace com.welronia.IDAL
{
	/// <summary>
	/// 接口层:SysCommonCode 编码
	/// </summary>
	public interface ISysCommonCode
	{
		int Add(com.welronia.Model.SysCommonCode model);
		void Update(com.welronia.Model.SysCommonCode model);
		void Delete(int ClsID);
		com.welronia.Model.SysCommonCode GetModel(int ClsID);
		DataSet GetList();
		DataSet GetList(int PageSize, int PageIndex, string strWhere);
	}
}
