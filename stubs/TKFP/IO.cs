// Stand-in for the TKFP FTP client library (TKFP.IO), which no registry serves. It keeps only the
// members that 005's clsFtp uses and hands the FTP work to FluentFTP, which parses Unix listings
// itself.
using System.Collections.Generic;
using FluentFTP;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace TKFP.IO
{
    public class UnixListDataLoader
    {
    }

    public class DirectoryInfo
    {
        private readonly TKFP.Net.FtpClient m_objClient;
        private readonly string m_strPath;

        public DirectoryInfo(TKFP.Net.FtpClient client, string path)
        {
            m_objClient = client;
            m_strPath = path;
        }

        // The files (not folders) of the directory whose names match a pattern such as "*.log".
        public FileInfo[] GetFiles(string pattern)
        {
            var files = new List<FileInfo>();
            foreach (FtpListItem item in m_objClient.Inner.GetListing(m_strPath))
            {
                if (item.Type == FtpObjectType.File && LikeOperator.LikeString(item.Name, pattern, CompareMethod.Binary))
                {
                    files.Add(new FileInfo(m_objClient, item.FullName));
                }
            }
            return files.ToArray();
        }
    }

    public class FileInfo
    {
        private readonly TKFP.Net.FtpClient m_objClient;
        private readonly string m_strPath;

        public FileInfo(TKFP.Net.FtpClient client, string path)
        {
            m_objClient = client;
            m_strPath = path;
        }

        public TKFP.Net.TransferTypes TransferType { get; set; }

        // Downloads the file to localFile in ASCII mode (the only transfer type); throws when the
        // transfer fails.
        public void WriteTo(string localFile)
        {
            m_objClient.Inner.Config.DownloadDataType = FtpDataType.ASCII;
            if (m_objClient.Inner.DownloadFile(localFile, m_strPath) != FtpStatus.Success)
            {
                throw new System.IO.IOException("FTP download failed: " + m_strPath);
            }
        }
    }
}
