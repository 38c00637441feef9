/*
 * Moves files to and from Base64 text. GetFile reads a whole file into a Base64 string and reports
 * its byte count, and WriteFile recreates a file from such a string and count. On failure they
 * return an empty string or false instead of throwing.
 */
using System;
using System.IO;

namespace com.welronia.file
{
	/// <summary>
	/// Function:Fax传输
	/// Describe:Fax交换平台接口定义
	/// </summary>
	public class FaxFile
	{
		public static string GetFile(string filename,ref int filesize) 
		{
			string filestrem="";
			try 
			{
				System.IO.FileStream mstream = System.IO.File.OpenRead(filename);
				filesize=(int) mstream.Length;
				System.IO.BinaryReader reader = new System.IO.BinaryReader(mstream);  
    
				// Read the page into a field. 
				filestrem = System.Convert.ToBase64String(reader.ReadBytes((int) mstream.Length),0,filesize);
				reader.Close();
				mstream.Close();
				return filestrem;
			}
			catch 
			{
				filesize=0;
				return "";
			}
		}

		public static bool WriteFile(string filename,string filecontent,int filesize) 
		{
			System.IO.FileStream fs =null;
			//生成文件
			try 
			{
				System.IO.FileInfo oldFile=new System.IO.FileInfo(filename);
				oldFile.Delete();
				fs = System.IO.File.Open(filename,System.IO.FileMode.Create,System.IO.FileAccess.Write);
				// Only the first filesize decoded bytes are written; a count above the decoded
				// length makes Write throw, so the method returns false.
				fs.Write(System.Convert.FromBase64String(filecontent), 0, filesize);
				fs.Close();
				return true;
			}
			catch 
			{
				try 
				{
					fs.Close();
				}
				catch 
				{
				}
				return false;
			}
		}
	}
}
