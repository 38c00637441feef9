/*
 * Numeric account type codes, not declared in value order.
 */
namespace com.welronia.bll
{
	public enum UserType
	{
		ZhiBo = 1,
		企业分机 = 0,
		QiYe = 3,
		ZhiFa = 4,
		FenJi = 5,
		U400 = 6,
		U800 = 7,
		MianFei = 2,
		QiYeFenJi = 10
	}
}
