// Stand-in for the TKFP FTP client library (TKFP.Net), which no registry serves. It keeps only the
// members that 005's clsFtp uses and hands the FTP work to FluentFTP.
using System;
using FluentFTP;

namespace TKFP.Net
{
    public enum ConnectionModes
    {
        Active
    }

    public enum ListType
    {
        Default
    }

    public enum TransferTypes
    {
        Ascii
    }

    public class BasicFtpLogon
    {
        public BasicFtpLogon(string userName, string password)
        {
            UserName = userName;
            Password = password;
        }

        public string UserName { get; }
        public string Password { get; }
    }

    public class FtpClient
    {
        internal readonly FluentFTP.FtpClient Inner;

        public FtpClient(BasicFtpLogon logon, string server, int port)
        {
            Inner = new FluentFTP.FtpClient(server, logon.UserName, logon.Password, port);
        }

        public ConnectionModes ConnectionMode { get; set; }
        public ListType ListType { get; set; }
        public int ListCacheValidityInterval { get; set; }
        public int FileSystemCacheValidityInterval { get; set; }
        public TKFP.IO.UnixListDataLoader ListDataLoader { get; set; }

        // False when the server can't be reached or refuses the logon. Active (PORT) is the only mode.
        public bool Connect()
        {
            Inner.Config.DataConnectionType = FtpDataConnectionType.PORT;
            try
            {
                Inner.Connect();
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public void Close()
        {
            Inner.Dispose();
        }
    }
}
