using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading.Tasks;

namespace brateRo.JIRA.Rest.Tests
{
    /// <summary>
    /// Starts the JIRA stand-in (stubs/JiraServer, copied beside the tests) on a free port of
    /// 127.0.0.1 and stops it afterwards.
    /// </summary>
    public sealed class JiraServerFixture : IDisposable
    {
        private readonly Process _server;

        public JiraServerFixture()
        {
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            var port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();

            _server = Process.Start(new ProcessStartInfo("mono", string.Format("\"{0}\" {1}", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JiraServer.exe"), port))
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            });
            // The first line tells that it listens; the rest is drained so the server never blocks.
            var firstLine = _server.StandardOutput.ReadLine();
            if (firstLine == null || !firstLine.Contains("listening"))
                throw new InvalidOperationException("The JIRA stand-in did not start: " + firstLine);
            Task.Run(() => _server.StandardOutput.ReadToEnd());
            Url = string.Format("http://127.0.0.1:{0}/", port);
        }

        public string Url { get; private set; }

        public void Dispose()
        {
            _server.Kill();
            _server.WaitForExit();
        }
    }
}
