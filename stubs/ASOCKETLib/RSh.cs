// Replacement for the ASOCKETLib COM library (not the original): runs a command through the rsh protocol (TCP 514).
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;

namespace ASOCKETLib
{
    public class RSh : ComBase
    {
        public string Host { get; set; } = "";
        public string UserName { get; set; } = "";
        public string Command { get; set; } = "";
        /// <summary>How long to wait for the command's output, in milliseconds.</summary>
        public int ScriptTimeOut { get; set; } = 30000;
        public string StdOut { get; private set; } = "";
        public string StdErr { get; private set; } = "";

        public override void Clear()
        {
            Host = UserName = Command = StdOut = StdErr = "";
            ScriptTimeOut = 30000;
            base.Clear();
        }

        /// <summary>Connects from a reserved port, as rshd demands, with a second reserved port for the error output.</summary>
        public void Run() => Try(() =>
        {
            StdOut = StdErr = "";
            if (string.IsNullOrWhiteSpace(Host) || string.IsNullOrWhiteSpace(UserName)) throw new ComError(Errors.InvalidParameter);
            var server = Dns.GetHostAddresses(Host).First(a => a.AddressFamily == AddressFamily.InterNetwork);
            using (var errors = Reserved())
            using (var main = Reserved())
            {
                errors.Listen(1);
                main.ReceiveTimeout = errors.ReceiveTimeout = ScriptTimeOut;
                main.Connect(server, 514);
                int errorPort = ((IPEndPoint)errors.LocalEndPoint).Port;
                main.Send(Encoding.UTF8.GetBytes(errorPort + "\0" + Environment.UserName + "\0" + UserName + "\0" + Command + "\0"));
                var accepted = Task.Factory.FromAsync(errors.BeginAccept, errors.EndAccept, null);
                if (!accepted.Wait(ScriptTimeOut)) throw new ComError(Errors.Timeout);
                using (var output = new NetworkStream(main, true))
                using (var errorStream = new NetworkStream(accepted.Result, true))
                {
                    var errorText = new StreamReader(errorStream).ReadToEndAsync();
                    int status = output.ReadByte();
                    var text = new StreamReader(output).ReadToEnd();
                    if (status != 0) { StdErr = text; throw new ComError(Errors.Refused); }
                    StdOut = text;
                    StdErr = errorText.Result;
                }
            }
        });

        static Socket Reserved()
        {
            for (int port = 1023; port >= 512; port--)
            {
                var socket = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
                try { socket.Bind(new IPEndPoint(IPAddress.Any, port)); return socket; }
                catch (SocketException) { socket.Close(); }
            }
            throw new ComError(Errors.ConnectFailed);
        }
    }

    public class RShClass : RSh { }
}
