// Replacement for the ASOCKETLib COM library (not the original): SSH command, SCP and SFTP, handed on to SSH.NET.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;
using Renci.SshNet;
using Renci.SshNet.Common;

namespace ASOCKETLib
{
    /// <summary>What the SSH objects share: where to connect, how to log in, which host keys to trust.</summary>
    public abstract class SshBase : ComBase
    {
        public string Host { get; set; } = "";
        public int Port { get; set; } = 22;
        public string UserName { get; set; } = "";
        public string Password { get; set; } = "";
        public string PrivateKeyFile { get; set; } = "";
        /// <summary>-1: any host key is accepted; 0: only a key that ~/.ssh/known_hosts holds for the host.</summary>
        public int AcceptHostKey { get; set; }
        /// <summary>The SSH library's own words when the protocol failed, else "".</summary>
        public string ProtocolError { get; protected set; } = "";

        public override void Clear()
        {
            Host = UserName = Password = PrivateKeyFile = ProtocolError = "";
            Port = 22;
            AcceptHostKey = 0;
            base.Clear();
        }

        /// <summary>Runs an operation: an SSH failure becomes LastError, with the SSH library's words in ProtocolError.</summary>
        protected void Guard(Action work)
        {
            ProtocolError = "";
            Try(() =>
            {
                try { work(); }
                catch (SshAuthenticationException e) { ProtocolError = e.Message; throw new ComError(Errors.AuthenticationFailed); }
                catch (SshException e) when (!(e.InnerException is SocketException))
                {
                    ProtocolError = e.Message;
                    throw new ComError(e is ScpException || e is SftpPathNotFoundException ? Errors.NotFound : Errors.ProtocolError);
                }
            });
        }

        /// <summary>A client of Host, connected and logged in with the private key file, else the password.</summary>
        protected T Open<T>(Func<ConnectionInfo, T> create) where T : BaseClient
        {
            if (string.IsNullOrWhiteSpace(Host) || string.IsNullOrWhiteSpace(UserName)) throw new ComError(Errors.InvalidParameter);
            var methods = new List<AuthenticationMethod>();
            if (!string.IsNullOrEmpty(PrivateKeyFile))
            {
                if (!File.Exists(PrivateKeyFile)) throw new ComError(Errors.FileError);
                methods.Add(new PrivateKeyAuthenticationMethod(UserName, new PrivateKeyFile(PrivateKeyFile)));
            }
            methods.Add(new PasswordAuthenticationMethod(UserName, Password ?? ""));
            var client = create(new ConnectionInfo(Host, Port, UserName, methods.ToArray()));
            bool refused = false;
            client.HostKeyReceived += (s, e) => e.CanTrust = !(refused = AcceptHostKey == 0 && !Known(e.HostKeyName, e.HostKey));
            try { client.Connect(); }
            catch
            {
                client.Dispose();
                if (refused) throw new ComError(Errors.HostKeyRefused);
                throw;
            }
            return client;
        }

        /// <summary>Whether ~/.ssh/known_hosts holds this key for Host (plain or hashed names).</summary>
        bool Known(string type, byte[] key)
        {
            var file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".ssh", "known_hosts");
            if (!File.Exists(file)) return false;
            string name = Port == 22 ? Host : "[" + Host + "]:" + Port, encoded = Convert.ToBase64String(key);
            foreach (var line in File.ReadAllLines(file))
            {
                var fields = line.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                if (fields.Length < 3 || fields[1] != type || fields[2] != encoded) continue;
                foreach (var pattern in fields[0].Split(','))
                {
                    var hashed = pattern.Split('|');
                    if (pattern == name) return true;
                    if (hashed.Length == 4 && hashed[1] == "1")
                        using (var hmac = new HMACSHA1(Convert.FromBase64String(hashed[2])))
                            if (Convert.ToBase64String(hmac.ComputeHash(Encoding.ASCII.GetBytes(name))) == hashed[3]) return true;
                }
            }
            return false;
        }
    }

    /// <summary>Runs one command and keeps what it wrote.</summary>
    public class Ssh : SshBase
    {
        public string Command { get; set; } = "";
        /// <summary>How long the command may run, in milliseconds (0: no limit).</summary>
        public int ScriptTimeOut { get; set; }
        public string StdOut { get; private set; } = "";
        public string StdErr { get; private set; } = "";

        public override void Clear()
        {
            Command = StdOut = StdErr = "";
            ScriptTimeOut = 0;
            base.Clear();
        }

        public void Run()
        {
            StdOut = StdErr = "";
            Guard(() =>
            {
                using (var client = Open(info => new SshClient(info)))
                using (var command = client.CreateCommand(Command ?? ""))
                {
                    if (ScriptTimeOut > 0) command.CommandTimeout = TimeSpan.FromMilliseconds(ScriptTimeOut);
                    StdOut = command.Execute();
                    StdErr = command.Error;
                }
            });
        }
    }

    public class SshClass : Ssh { }

    /// <summary>Copies a remote file here with SCP.</summary>
    public class Scp : SshBase
    {
        public void CopyToLocal(string remote, string local) => Guard(() =>
        {
            using (var client = Open(info => new ScpClient(info))) client.Download(remote, new FileInfo(local));
        });
    }

    public class ScpClass : Scp { }

    /// <summary>An SFTP session: Connect, GetFile as often as needed, Disconnect.</summary>
    public class SFtp : SshBase
    {
        SftpClient client;

        public void Connect() => Guard(() =>
        {
            client?.Dispose();
            client = null;
            client = Open(info => new SftpClient(info));
        });

        public void GetFile(string remote, string local) => Guard(() =>
        {
            if (client == null) throw new ComError(Errors.NotConnected);
            try
            {
                using (var file = File.Create(local)) client.DownloadFile(remote, file);
            }
            catch (SftpPathNotFoundException) { File.Delete(local); throw; }
        });

        public void Disconnect() => Try(() =>
        {
            if (client == null) throw new ComError(Errors.NotConnected);
            client.Dispose();
            client = null;
        });
    }

    public class SFtpClass : SFtp { }
}
