using System;
using System.Collections;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;
using Update;
using Xunit;

/// <summary>
/// update.exe and its download, HttpDownLoad, against an HttpListener on this machine.
/// </summary>
public class UpdateTests : IDisposable
{
	private readonly HttpListener server = new HttpListener();
	private readonly byte[] body = new byte[200000];
	private readonly int port;
	private readonly string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());

	public UpdateTests()
	{
		new Random(7).NextBytes(body);
		Directory.CreateDirectory(dir);
		TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
		probe.Start();
		port = ((IPEndPoint)probe.LocalEndpoint).Port;
		probe.Stop();
		// Any host name: the tests' proxy is this server too.
		server.Prefixes.Add("http://*:" + port + "/");
		server.Start();
		server.BeginGetContext(Serve, null);
	}

	// Answers each request from the thread pool: no thread waits on the listener when it closes.
	private void Serve(IAsyncResult ar)
	{
		try
		{
			HttpListenerContext c = server.EndGetContext(ar);
			server.BeginGetContext(Serve, null);
			if (c.Request.Url.AbsolutePath == "/update/setup.exe")
			{
				c.Response.ContentLength64 = body.Length;
				c.Response.OutputStream.Write(body, 0, body.Length);
			}
			else
			{
				c.Response.StatusCode = 404;
			}
			c.Response.Close();
		}
		catch (Exception) { }
	}

	public void Dispose()
	{
		server.Close();
		Directory.Delete(dir, true);
	}

	// Runs act while a timer closes the message boxes it opens; returns how many there were.
	private static int MessageBoxesClosed(Action act)
	{
		int n = 0;
		System.Windows.Forms.Timer t = new System.Windows.Forms.Timer { Interval = 100 };
		t.Tick += delegate
		{
			foreach (Form f in new ArrayList(Application.OpenForms))
			{
				if (f.Modal) { f.Close(); n++; }
			}
		};
		t.Start();
		act();
		t.Dispose();
		return n;
	}

	[Fact]
	public void UpdateExeDownloadsThroughClientProxy()
	{
		Directory.CreateDirectory(Path.Combine(dir, "Config"));
		File.WriteAllText(Path.Combine(dir, "Config/SystemConfig.xml"),
			"<Configuration><UpdateUrl>http://update.invalid/update/setup.exe</UpdateUrl></Configuration>");
		UpdateForm form = new UpdateForm(dir, new[] { "127.0.0.1", port.ToString(), "", "", "" });
		form.Show();
		DateTime end = DateTime.Now.AddSeconds(20);
		while (!form.downloaded && DateTime.Now < end) Application.DoEvents();
		Assert.True(form.downloaded);
		Assert.Equal(100, form.progressBar.Value);
		Assert.Equal(body, File.ReadAllBytes(Path.Combine(dir, "setup.exe")));
		form.Close();
	}

	[Fact]
	public void DownCloseStopsDownload()
	{
		HttpDownLoad down = new HttpDownLoad();
		string file = Path.Combine(dir, "part.exe");
		using (Label label = new Label())
		using (ProgressBar bar = new ProgressBar())
		{
			label.TextChanged += delegate { down.downClose(); };
			Assert.True(down.httpDownFile("http://127.0.0.1:" + port + "/update/setup.exe", file, bar, label));
		}
		Assert.InRange(new FileInfo(file).Length, 1, body.Length - 1);
	}

	[Fact]
	public void MissingUrlReturnsFalse()
	{
		bool result = true;
		int shown = MessageBoxesClosed(delegate
		{
			result = new HttpDownLoad().httpDownFile("http://127.0.0.1:" + port + "/update/none.exe",
				Path.Combine(dir, "none.exe"), new ProgressBar(), new Label());
		});
		Assert.False(result);
		Assert.Equal(1, shown);
		shown = MessageBoxesClosed(delegate
		{
			result = new HttpDownLoad().httpDownFile("http://127.0.0.1:" + port + "/update/setup.exe",
				Path.Combine(dir, "no such folder/setup.exe"), new ProgressBar(), new Label());
		});
		Assert.False(result);
		Assert.Equal(1, shown);
	}
}
