using System;
using TKFP;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace ZenvaVex.Console
{
	/// <summary>
	/// Wraps one FTP session; only one connection is held at a time, and gsub_DisconnectServer must
	/// be called before connecting again.
	/// </summary>
	public class clsFtp
	{
		public clsFtp()
		{
		}

		private TKFP.Net.FtpClient FtpClient;
		private TKFP.IO.DirectoryInfo CurrentDirectory;
		public TKFP.IO.DirectoryInfo startdirectory;

		// サーバ接続情報
		public bool gfnc_blnConnectServer(string strUID, string strPWD, string strServer, string strServerPath)
		{
			bool functionReturnValue = false;
			TKFP.Net.BasicFtpLogon Login = null;
			try
			{
				string strServerDir = "";
				if (Microsoft.VisualBasic.Strings.Right(strServerPath, 1) == "/")
				{ strServerDir = Strings.Mid(strServerPath, 1, strServerPath.Length - 1); }
				else
				{ strServerDir = strServerPath; }

				// An existing connection makes this return false without touching it, so a second
				// connect call never replaces the session.
				if ((FtpClient != null))
				{
					return functionReturnValue;
				}

                Login = new TKFP.Net.BasicFtpLogon(strUID, strPWD);
                FtpClient = new TKFP.Net.FtpClient(Login, strServer, 21);

                FtpClient.ConnectionMode = TKFP.Net.ConnectionModes.Active;
				FtpClient.ListType = TKFP.Net.ListType.Default;
				FtpClient.ListCacheValidityInterval = 60;
				FtpClient.FileSystemCacheValidityInterval = 60;
                FtpClient.ListDataLoader = new TKFP.IO.UnixListDataLoader();

                // On a failed connect the client is closed and cleared so a later call can retry.
                if (!FtpClient.Connect())
				{
					FtpClient.Close();
					FtpClient = null;
					return functionReturnValue;
				}

                // Success means the directory lists at least one file; an empty or unreadable
                // directory returns false even though the connection stays open.
                TKFP.IO.DirectoryInfo Dir = new TKFP.IO.DirectoryInfo(FtpClient, strServerDir);
                foreach (TKFP.IO.FileInfo Item in Dir.GetFiles("*"))
				{
					functionReturnValue = true;
					break;
                }

            }
			catch (Exception ex)
			{
				functionReturnValue = false;
			}
			return functionReturnValue;
        }

		// ファイル取得
		public bool gfnc_blnGetFile(string strServerPath, string strLocalPath, string strFileName)
		{
			bool functionReturnValue = false;
			string strLpath = "";
			string strSpath = "";

			if ((Microsoft.VisualBasic.Strings.Right(strServerPath, 1) == "/"))
			{
				strSpath = strServerPath;
			}
			else
			{
				strSpath = strServerPath + "/";
			}
			if ((Microsoft.VisualBasic.Strings.Right(strLocalPath, 1) == @"\"))
			{
				strLpath = strLocalPath;
			}
			else
			{
				strLpath = strLocalPath + @"\";
			}

            TKFP.IO.FileInfo File = new TKFP.IO.FileInfo(FtpClient, strSpath + strFileName);
			// Ascii mode lets line endings be converted in transit, which the caller's line
			// splitting relies on.
			File.TransferType = TKFP.Net.TransferTypes.Ascii;

            try
			{
				// Any existing local copy is deleted first so the download always starts from an
				// empty file.
				if ((Microsoft.VisualBasic.FileSystem.Dir(strLpath + strFileName, Microsoft.VisualBasic.FileAttribute.Normal) != ""))
				{
					Microsoft.VisualBasic.FileSystem.Kill(strLpath + strFileName);
				}
				File.WriteTo(strLpath + strFileName);
				functionReturnValue = true;
			}
			catch (Exception ex)
			{
				functionReturnValue = false;
			}
			return functionReturnValue;
		}

		// 接続を解除
		public void gsub_DisconnectServer()
		{
			if ((FtpClient == null))
			{
				return;
			}

			FtpClient.Close();
			FtpClient = null;
		}
	}
}
