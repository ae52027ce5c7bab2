using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Xunit;

namespace ZenvaVex.Tests
{
    // A real FTP server (Debian's python3-pyftpdlib) on 127.0.0.1 port 21, with user "logger" and
    // a folder that holds app.log.
    public sealed class FtpServerFixture : IDisposable
    {
        public readonly string ServerDir = NewDir();
        private readonly Process m_objServer;

        public static string NewDir()
        {
            string strDir = Path.Combine(Path.GetTempPath(), "zv" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(strDir);
            return strDir;
        }

        public FtpServerFixture()
        {
            File.WriteAllText(Path.Combine(ServerDir, "app.log"), "first\r\n\r\nsecond\r\nthird\r\n\r\n", Encoding.GetEncoding("shift-jis"));
            string strScript = "import sys\n" +
                "from pyftpdlib.authorizers import DummyAuthorizer\n" +
                "from pyftpdlib.handlers import FTPHandler\n" +
                "from pyftpdlib.servers import FTPServer\n" +
                "a = DummyAuthorizer(); a.add_user('logger', 'secret', sys.argv[1], perm='elr')\n" +
                "FTPHandler.authorizer = a\n" +
                "FTPServer(('127.0.0.1', 21), FTPHandler).serve_forever()\n";
            string strFile = Path.Combine(ServerDir, "..", Path.GetFileName(ServerDir) + ".py");
            File.WriteAllText(strFile, strScript);
            m_objServer = Process.Start(new ProcessStartInfo("/usr/bin/python3", "\"" + strFile + "\" \"" + ServerDir + "\"") { UseShellExecute = false });
            for (int i = 0; i < 100 && !m_objServer.HasExited; i++)
            {
                try { using (new TcpClient("127.0.0.1", 21)) return; }
                catch (SocketException) { Thread.Sleep(100); }
            }
            throw new InvalidOperationException("FTP server did not start");
        }

        public void Dispose()
        {
            m_objServer.Kill();
            m_objServer.WaitForExit();
        }
    }

    public class FtpLogTests : IClassFixture<FtpServerFixture>
    {
        private readonly string m_strLocal = FtpServerFixture.NewDir();

        private static string FetchLog(string strArgs)
        {
            var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZenvaVexFtpLog.exe") + "\" " + strArgs)
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = Encoding.UTF8
            };
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (Process p = Process.Start(psi))
            {
                string strOut = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return strOut.Replace("\r", "");
            }
        }

        [Fact]
        public void PrintsTheLastNonEmptyLinesNewestFirst()
        {
            Assert.Equal("third\nsecond\n", FetchLog("127.0.0.1,logger,secret,/," + m_strLocal + ",app.log,2"));
            Assert.Equal("third\nsecond\nfirst\n", FetchLog("127.0.0.1,logger,secret,/," + m_strLocal + ",app.log"));
        }

        [Fact]
        public void FewerThanSixFieldsPrintTheFailureMessage()
        {
            Assert.Equal("データ取得に失敗しました。\n", FetchLog("127.0.0.1,logger,secret,/," + m_strLocal));
        }

        [Fact]
        public void WrongPasswordOrMissingFilePrintsNothingAndLeavesNoFile()
        {
            Assert.Equal("", FetchLog("127.0.0.1,logger,wrong,/," + m_strLocal + ",app.log"));
            Assert.Equal("", FetchLog("127.0.0.1,logger,secret,/," + m_strLocal + ",nosuch.log"));
            Assert.Empty(Directory.GetFileSystemEntries(m_strLocal));
        }
    }
}
