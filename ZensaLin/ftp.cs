/*
 * Fetches a detailed directory listing from an FTP server. GETList first stores the server URI and
 * credentials in the same three fields that Connect sets, then sends one ListDirectoryDetails
 * request and returns the reply lines as an array. It returns null when any step throws. Connect
 * only records those values, and GETList overwrites them with its own arguments rather than
 * reading them.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.Diagnostics;

namespace ZensaLin
{
    /// <summary>
    /// Summary description for ftp.
    /// </summary>
    public class ftp
    {
        private string ftpServerIP;
        private string ftpUserID;
        private string ftpPassword;

        public void Connect(String Server, String UserName, String Password)
        {
            ftpServerIP = Server;
            ftpUserID = UserName;
            ftpPassword = Password;
        }
        public string[] GETList(String Server, String UserName, String Password)
        {
            
            ftpServerIP = Server;
            ftpUserID = UserName;
            ftpPassword = Password;

            string[] downloadFiles = null;

            try
            {
                StringBuilder result = new StringBuilder();

                FtpWebRequest reqFTP;

                reqFTP = (FtpWebRequest)FtpWebRequest.Create(new Uri(ftpServerIP));
                reqFTP.Credentials = new NetworkCredential(ftpUserID, ftpPassword);
                reqFTP.Method = WebRequestMethods.Ftp.ListDirectoryDetails;

                using (WebResponse response = reqFTP.GetResponse())
                using (StreamReader reader = new StreamReader(response.GetResponseStream()))
                {

                    String line = reader.ReadLine();

                    while (line != null)
                    {
                        result.Append(line);
                        result.Append("\n");
                        line = reader.ReadLine();
                    }
                    // to remove the trailing '\n'; an empty listing gives an empty list
                    if (result.Length > 0) result.Remove(result.ToString().LastIndexOf("\n"), 1);
                    reader.Close();
                    response.Close();

                    // With reply lines "a" and "b", the builder holds "a\nb" after the trim and
                    // splits into two entries.
                    downloadFiles = result.Length > 0 ? result.ToString().Split('\n') : new string[0];
                }
            }
            catch (Exception ex)
            {
                Debug.WriteLine(ex.Message);
                // Callers see null for any failure (bad URI, login or network) and an empty array
                // for an empty directory, so the two cases can be told apart.
                downloadFiles = null;
            }
            return downloadFiles;
        }
    }
}
