namespace com.welronia.XML
{
	/// <summary>
	/// The ActionCode of a request's UserInfo header: what the web service is asked to do.
	/// 2 to 6 are the codes that RenlaTor.Get_Xml_UserInfo answers; the client's FaxXml and the service both use these names.
	/// </summary>
	public static class ActionCodes
	{
		public const string Balance = "2";
		public const string PersonalInfo = "3";
		public const string SmsSettings = "4";
		public const string EmailSettings = "5";
		public const string Login = "6";
		public const string SingleSend = "10";
		public const string MultiSend = "11";
		public const string FaxStatus = "12";
		public const string RecvList = "13";
		public const string RecvItem = "14";
		public const string SavePassword = "20";
		public const string SaveSmsSettings = "21";
		public const string SaveEmailSettings = "22";
		public const string SavePersonalInfo = "23";
		public const string SmsAdd = "30";
		public const string NewSessionKey = "40";
	}
}
