// Stand-in for the ASP.NET web server (IIS/XSP) that hosts the fax service's .asmx web service, which does
// not start on this Mono. It answers the SOAP 1.1 POST of the web method YtDoAction on 127.0.0.1 by calling
// the project's service class com.welronia.WebService.YtFaxClientService and wrapping its reply in the
// SOAP envelope. Settings (port, database, file store) come from WebServiceHost.exe.config.
using System;
using System.Configuration;
using System.IO;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;
using com.welronia.WebService;

namespace WebServiceHost
{
	public static class Program
	{
		const string Ns = "http://tempuri.org/";

		public static void Main(string[] args)
		{
			Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory);
			string store = ConfigurationManager.AppSettings["FaxStore"] ?? ".";
			Directory.CreateDirectory(store);
			Directory.SetCurrentDirectory(store);
			if (args.Length >= 3 && args[0] == "adduser")
			{
				Console.WriteLine(AddUser(args[1], args[2], args.Length > 3 ? args[3] : ""));
				return;
			}
			string port = ConfigurationManager.AppSettings["Port"] ?? "8090";
			HttpListener listener = Start("http://127.0.0.1:" + port + "/");
			Console.WriteLine("YtFaxClientService on http://127.0.0.1:" + port + "/YtFaxClientService.asmx, files in " + Directory.GetCurrentDirectory());
			Thread.Sleep(Timeout.Infinite);
		}

		/// <summary>
		/// Opens a fax account through the bll's own calls: registration (OpenRegUser), then activation (DoActive).
		/// </summary>
		public static string AddUser(string user, string password, string faxnum)
		{
			com.welronia.bll.Sys_Users bll = new com.welronia.bll.Sys_Users();
			com.welronia.Model.Reg_User reg = new com.welronia.Model.Reg_User();
			reg.username = user;
			reg.password = password;
			reg.Line_Num = faxnum;
			reg.CHECKCODE = "";
			if (bll.OpenRegUser("", reg) <= 0)
				return "registration failed (is the name taken?)";
			com.welronia.Model.Sys_User account = new com.welronia.Model.Sys_User();
			account.USER_ID = user;
			account.LINE_NUM = faxnum;
			account.CheckCode = "";
			int flag = bll.DoActive("", account);
			return flag == 1 ? "account " + user + " is open" : "activation failed (" + flag + ")";
		}

		/// <summary>Listens on prefix and answers each request on a background thread, one at a time.</summary>
		public static HttpListener Start(string prefix)
		{
			HttpListener listener = new HttpListener();
			listener.Prefixes.Add(prefix);
			listener.Start();
			Thread t = new Thread(() =>
			{
				while (listener.IsListening)
				{
					HttpListenerContext ctx;
					try { ctx = listener.GetContext(); }
					catch (Exception) { return; }
					Answer(ctx);
				}
			});
			t.IsBackground = true;
			t.Start();
			return listener;
		}

		static void Answer(HttpListenerContext ctx)
		{
			int status = 200;
			string body;
			try
			{
				if (ctx.Request.HttpMethod != "POST")
					throw new InvalidOperationException("Only the SOAP 1.1 POST of YtDoAction is served here.");
				XmlDocument doc = new XmlDocument();
				using (StreamReader r = new StreamReader(ctx.Request.InputStream, Encoding.UTF8))
					doc.LoadXml(r.ReadToEnd());
				XmlNamespaceManager nm = new XmlNamespaceManager(doc.NameTable);
				nm.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/");
				nm.AddNamespace("t", Ns);
				XmlNode call = doc.SelectSingleNode("/soap:Envelope/soap:Body/t:YtDoAction", nm);
				if (call == null)
					throw new InvalidOperationException("The body holds no YtDoAction call.");
				XmlNode arg = call.SelectSingleNode("*");
				string reply = new YtFaxClientService().YtDoAction(arg == null ? "" : arg.InnerText);
				body = Envelope("<YtDoActionResponse xmlns=\"" + Ns + "\"><YtDoActionResult>" + Escape(reply) + "</YtDoActionResult></YtDoActionResponse>");
			}
			catch (Exception ex)
			{
				status = 500;
				body = Envelope("<soap:Fault><faultcode>soap:Client</faultcode><faultstring>" + Escape(ex.Message) + "</faultstring></soap:Fault>");
			}
			byte[] bytes = Encoding.UTF8.GetBytes(body);
			ctx.Response.StatusCode = status;
			ctx.Response.ContentType = "text/xml; charset=utf-8";
			ctx.Response.ContentLength64 = bytes.Length;
			ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
			ctx.Response.OutputStream.Close();
		}

		static string Envelope(string inner)
		{
			return "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\" "
				+ "xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\"><soap:Body>"
				+ inner + "</soap:Body></soap:Envelope>";
		}

		static string Escape(string s)
		{
			return System.Security.SecurityElement.Escape(s ?? "");
		}
	}
}
