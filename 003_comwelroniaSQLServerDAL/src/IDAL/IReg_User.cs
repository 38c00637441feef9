using System.Data;

namespace com.welronia.IDAL
{
	/// <summary>
	/// 接口层:Reg_User 注册用户
	/// </summary>
	public interface IReg_User
	{
		int Add(com.welronia.Model.Reg_User model);
		void Update(com.welronia.Model.Reg_User model);
		void Delete(int id);
		int DoActive(com.welronia.Model.Sys_User model);
		com.welronia.Model.Reg_User GetModelByID(int id);
		com.welronia.Model.Reg_User GetModelByCode(string userName);
		DataSet GetList();
		DataSet GetList(int PageSize, int PageIndex, string strWhere);
		int IsCanDoActive(string _appcode, int _user_type, string _user_id, string _checkcode, string _line_num);
	}
}
