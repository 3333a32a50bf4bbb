using System;
using System.Diagnostics;
using System.Net;
using System.IO;
using System.Text;
using System.Security.Cryptography.X509Certificates;

namespace XMLProtocolModuleSSL
{
	/// <summary>
	/// Holds the FTP server address and login used to list a directory; GETList overwrites all
	/// three on every call.
	/// </summary>
	public class ftp
	{
		private string ftpServerIP;
		private string ftpUserID;
		private string ftpPassword;

		public void Connect(String Server,String UserName, String Password)
		{
			ftpServerIP = Server;
			ftpUserID = UserName;
			ftpPassword = Password;
		}
		public string [] GETList(String Server,String UserName, String Password)
		{
			ftpServerIP = Server;
			ftpUserID = UserName;
			ftpPassword = Password;
			string [] Lista = null;
			try
			{
				System.Text.StringBuilder result = new StringBuilder();
				FtpWebRequest ftp = (FtpWebRequest) WebRequest.Create(new Uri(ftpServerIP)); 
				ftp.Credentials = new NetworkCredential(ftpUserID,ftpPassword);
				ftp.Method = WebRequestMethods.Ftp.ListDirectoryDetails;
				using (WebResponse response = ftp.GetResponse())
				using (StreamReader reader = new StreamReader(response.GetResponseStream()))
				{
					string line = reader.ReadLine();
					while (line != null) 
					{
						result.Append(line);
						result.Append("\n");
						line = reader.ReadLine();
					}
					// Drops the newline appended after the last line so Split yields no trailing empty
					// entry. An empty listing gives an empty list.
					if (result.Length > 0) result.Remove(result.ToString().LastIndexOf("\n"), 1);
					reader.Close();
					response.Close();
					return result.Length > 0 ? result.ToString().Split('\n') : new string[0];
				}
			}
			catch (Exception ex)
			{
				// Any failure is reported only as null to the caller.
				Debug.WriteLine(ex.Message);
				return null;
			}
		}
	}
}
