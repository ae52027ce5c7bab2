using System;
using TKFP;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace ZenvaVex.Console
{
	sealed class Module1
	{
		
		private static TKFP.Net.FtpClient FtpClient;
		private static TKFP.IO.DirectoryInfo CurrentDirectory;
		public static TKFP.IO.DirectoryInfo startdirectory;
		[STAThread]
		public static void Main()
		{
			int i = 0;
			int intReadLine = 0;
			clsFtp cls;
            // Arguments are comma separated: server, user, password, server path, local path, file
            // name, and an optional line count; fewer than six fields throws and prints the
            // failure message.
            string strPara = Interaction.Command();
            string[] strArray = strPara.Split(',');
			try
			{
            string strServer = strArray[0];
            string strUID = strArray[1];
            string strPWD = strArray[2];
            string strServerPath = strArray[3];
            string strLocalPath = strArray[4];
            string strFileName = strArray[5];
            string[] strDLine;
			clsPutLog clsLogDay;
			bool blnGetFlg = false;
			string strDayLog = "";
			// 接続
				cls = new clsFtp();
				if (cls.gfnc_blnConnectServer(strUID, strPWD, strServer, strServerPath))
				{
					if (cls.gfnc_blnGetFile(strServerPath, strLocalPath, strFileName))
					{
						blnGetFlg = true;
					}
					cls.gsub_DisconnectServer();
					if (blnGetFlg == true)
					{
						clsLogDay = new clsPutLog();
						strDLine = (clsLogDay.gfnc_strLog((Strings.Right(strLocalPath, 1) == @"\" ? strLocalPath : strLocalPath + @"\") + strFileName, "shift-jis")).Split('\n');
						// Without a seventh field every non-empty line is printed.
						if (strArray.Length == 7)
						{
							intReadLine = Conversions.ToInteger(strArray[6]);
						}
						else
                        {
							intReadLine = strDLine.Length;
                        }
						strDayLog = "";
						// Walks from the last line backwards so the newest lines come first; blank
						// lines do not count toward the limit.
						for (i = strDLine.Length - 1; i >= 0; i += -1)
						{
							string strLine = strDLine[i].Replace("\r", "");
							if (strLine.Length > 0)
							{
								strDayLog = strDayLog + "\r\n" + strLine;
								intReadLine -= 1;
							}
							if (intReadLine <= 0)
							{
								break;
							}
						}
						// Mid from position 3 drops the leading CRLF added before the first line.
						System.Console.WriteLine((Strings.Mid(strDayLog, 3)));
					}

				}

			}
			catch (Exception ex)
			{
				System.Console.WriteLine("データ取得に失敗しました。");
            }
		}
	}

}
