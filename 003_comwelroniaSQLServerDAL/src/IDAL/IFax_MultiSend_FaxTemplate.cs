using System.Data;

namespace com.welronia.IDAL
{
	/// <summary>
	/// 接口层:Fax_MultiSend_FaxTemplate 群发模板
	/// </summary>
	public interface IFax_MultiSend_FaxTemplate
	{
		int Add(com.welronia.Model.Fax_MultiSend_FaxTemplate model);
		int BatchAdd(com.welronia.Model.Fax_MultiSend_FaxTemplate model);
		void Update(com.welronia.Model.Fax_MultiSend_FaxTemplate model);
		void Delete(int ID);
		com.welronia.Model.Fax_MultiSend_FaxTemplate GetModel(int ID);
		DataSet GetList();
		DataSet GetList(int PageSize, int PageIndex, string strWhere);
	}
}
