/*
 * Downloads a file over HTTP to a local path, optionally through a proxy, showing progress on
 * WinForms controls. The progress overloads ask the server for the content length, recreate the
 * target file empty, then copy the response in 1 KB chunks while updating a progress bar and
 * label. A static flag, cleared at each start, lets downClose end the copy loop early. Errors
 * appear in a message box instead of being thrown.
 */
using System;
using System.Windows.Forms;
using System.Net;
using System.IO;

namespace Update
{
	public class HttpDownLoad
	{
		private long fileLength;
		private long downLength;
		/// <summary>
		/// Static, so downClose on any instance stops a loop running in any instance.
		/// </summary>
		private static bool stopDown;
		private WebProxy _proxy;
		public WebProxy Proxy
		{
			get{ return _proxy;}
			set{ _proxy=value;}
		}
		public HttpDownLoad()
		{
			fileLength=0;
			downLength=0;
			stopDown=false;
		}
		public void httpDownFile(string url,string fileName,ProgressBar progressBar)
		{
			// Gives the label overload a place to write its progress text; the bool result is
			// discarded.
			Label label=new Label();
			httpDownFile(url,fileName,progressBar,label);
			label.Dispose();
		}
		public bool httpDownFile(string url,string fileName,ProgressBar progressBar,Label label)
		{
			stopDown=false;
			Stream stream=null;
			Stream fileStream=null;

			try
			{
				fileLength=this.getRemoteFileLength(url);
				downLength=0;

				// A failed length request yields 0, and an unknown length is not positive either,
				// so no download is attempted.
				if(fileLength>0)
				{
					WebClient webClient=new WebClient();
					//如果使用了代理服务器
					if (_proxy != null)
					{
						webClient.Proxy=_proxy;
					}
					stream=webClient.OpenRead(url);
					if(this.createFile(fileName))
					{
						byte[] btArray=new byte[1024];
						int contentSize=stream.Read(btArray, 0, btArray.Length);
						fileStream=new FileStream(fileName, FileMode.OpenOrCreate, FileAccess.Write);
						while(contentSize>0)
						{
							if(stopDown)
							{
								break;
							}
							downLength+=contentSize;
							fileStream.Write(btArray,0,contentSize);
							contentSize=stream.Read(btArray,0,btArray.Length);
							// Percent of bytes already written, e.g. 512 of 2048 gives 25.
							progressBar.Value=(int)(downLength*100/fileLength);
							label.Text="正在下载更新文件，已完成"+progressBar.Value.ToString()+"%";
							// Pumps the UI message queue so a handler can call downClose mid-loop.
							System.Windows.Forms.Application.DoEvents();
						}
						stream.Close();
						fileStream.Close();
						return true;
					}	
					stream.Close();
					return false;
				}
				else
				{
					return false;
				}
			}
			catch(Exception e)
			{
				if(stream!=null)
				{
					stream.Close();
				}
				if(fileStream!=null)
				{
					fileStream.Close();
				}
				MessageBox.Show(e.Message);
				return false;
			}
		}
		public void httpDownFile(string url,string fileName)
		{
			try
			{
				WebClient webClient=new WebClient();
				//如果使用了代理服务器
				if (_proxy != null)
				{
					webClient.Proxy=_proxy;
				}
				webClient.DownloadFile(url,fileName);
			}
			catch(Exception e)
			{
				MessageBox.Show(e.Message);
			}
		}
		private long getRemoteFileLength(string url)
		{
			try
			{
				WebRequest myR=WebRequest.Create(url);
				//如果使用了代理服务器
				if (_proxy != null)
				{
					myR.Proxy=_proxy;
				}
				WebResponse myResp=myR.GetResponse();
				myResp.Close();
				return myResp.ContentLength;
			}
			catch(Exception e)
			{
				MessageBox.Show(e.Message);
				return 0;
			}
		}
		private bool createFile(string fileName)
		{
			try
			{
				if(File.Exists(fileName))
				{
					File.Delete(fileName);
				}
				File.Create(fileName).Close();
				return true;
			}
			catch (Exception e)
			{
				MessageBox.Show(e.Message);
				return false;
			}
		}
		public void downClose()
		{
			stopDown=true;
		}
	}
}
