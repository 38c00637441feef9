using System;
using System.Windows.Forms;
using System.Net;
using System.IO;
using System.Xml;

namespace Update
{
	/// <summary>
	/// update.exe: downloads the new version from UpdateUrl in Config/SystemConfig.xml beside it into
	/// its own folder, showing the progress. The client's new-version button passes its proxy
	/// settings as arguments: server, port, user name, password, domain (empty for none).
	/// </summary>
	public class UpdateForm : Form
	{
		public ProgressBar progressBar=new ProgressBar();
		public Label label=new Label();
		public bool downloaded;
		private HttpDownLoad down=new HttpDownLoad();
		private string url;
		private string fileName;

		[STAThread]
		public static void Main(string[] args)
		{
			Application.Run(new UpdateForm(Application.StartupPath,args));
		}
		public UpdateForm(string path,string[] args)
		{
			XmlDocument xmlDoc=new XmlDocument();
			xmlDoc.Load(path+"/Config/SystemConfig.xml");
			url=xmlDoc.SelectSingleNode("Configuration/UpdateUrl").InnerText;
			fileName=path+"/"+Path.GetFileName(new Uri(url).LocalPath);
			//代理服务器，同客户端的GetProxySetting：端口不是数字时不用代理
			try
			{
				if(args.Length>1&&args[0]!="")
				{
					down.Proxy=new WebProxy(args[0],int.Parse(args[1]));
					if(args.Length>4&&args[2]!="")
					{
						down.Proxy.Credentials=new NetworkCredential(args[2],args[3],args[4]);
					}
				}
			}
			catch(Exception)
			{
				down.Proxy=null;
			}
			Text="update";
			ClientSize=new System.Drawing.Size(360,70);
			progressBar.SetBounds(10,10,340,20);
			label.SetBounds(10,40,340,20);
			Controls.Add(progressBar);
			Controls.Add(label);
		}
		protected override void OnShown(EventArgs e)
		{
			base.OnShown(e);
			downloaded=down.httpDownFile(url,fileName,progressBar,label);
		}
	}
}
