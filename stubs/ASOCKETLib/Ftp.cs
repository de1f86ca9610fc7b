// Replacement for the ASOCKETLib COM library (not the original): an FTP client (RFC 959, listings with MLSD of RFC 3659).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;

namespace ASOCKETLib
{
    public class FtpServer : ComBase
    {
        static readonly Encoding Text = Encoding.GetEncoding(28591);
        TcpClient control;
        StreamReader reader;
        List<FtpFile> files = new List<FtpFile>();
        int next;

        /// <summary>-1: files move in binary (TYPE I); 0: as text (TYPE A).</summary>
        public int BinaryTransfer { get; set; }
        /// <summary>-1: the client opens data connections (PASV); 0: the server does (PORT).</summary>
        public int PassiveMode { get; set; } = -1;
        public int HostPort { get; set; } = 21;
        /// <summary>The server's last reply, all its lines.</summary>
        public string LastResponse { get; private set; } = "";

        public override void Clear()
        {
            Close();
            BinaryTransfer = 0;
            PassiveMode = -1;
            HostPort = 21;
            LastResponse = "";
            base.Clear();
        }

        public void Connect(string host, string user, string password) => Try(() =>
        {
            Close();
            control = new TcpClient();
            control.Connect(host, HostPort);
            reader = new StreamReader(control.GetStream(), Text);
            if (Reply() / 100 != 2) throw new ComError(Errors.Refused);
            int code = Command("USER " + user);
            if (code == 331) code = Command("PASS " + password);
            if (code / 100 != 2) throw new ComError(Errors.AuthenticationFailed);
        }, Close);

        public void ChangeDir(string directory) => Try(() =>
        {
            if (Command("CWD " + directory) / 100 != 2) throw new ComError(Errors.NotFound);
        });

        /// <summary>The first entry of the current directory; LastError is set when it has none.</summary>
        public FtpFile FindFirstFile() => Try(() =>
        {
            files = List();
            next = 0;
            return FindNextFile();
        });

        public FtpFile FindNextFile()
        {
            LastError = next < files.Count ? 0 : Errors.NoMoreItems;
            return LastError == 0 ? files[next++] : null;
        }

        public void Disconnect() => Try(() =>
        {
            if (control == null) throw new ComError(Errors.NotConnected);
            Command("QUIT");
            Close();
        });

        void Close()
        {
            control?.Close();
            control = null;
            files.Clear();
        }

        /// <summary>Sends a command and returns the code of the reply.</summary>
        int Command(string line)
        {
            if (control == null) throw new ComError(Errors.NotConnected);
            var bytes = Text.GetBytes(line + "\r\n");
            control.GetStream().Write(bytes, 0, bytes.Length);
            return Reply();
        }

        /// <summary>Reads one reply, of one line or of several ("123-" ... "123 "), into LastResponse.</summary>
        int Reply()
        {
            var lines = new List<string> { reader.ReadLine() ?? throw new ComError(Errors.NetworkError) };
            string first = lines[0];
            if (first.Length > 3 && first[3] == '-')
                do lines.Add(reader.ReadLine() ?? throw new ComError(Errors.NetworkError));
                while (!lines[lines.Count - 1].StartsWith(first.Substring(0, 3) + " "));
            LastResponse = string.Join("\r\n", lines);
            return first.Length >= 3 && int.TryParse(first.Substring(0, 3), out var code) ? code : 0;
        }

        List<FtpFile> List()
        {
            if (Command(BinaryTransfer != 0 ? "TYPE I" : "TYPE A") / 100 != 2) throw new ComError(Errors.ProtocolError);
            var result = new List<FtpFile>();
            using (var data = new StreamReader(OpenData("MLSD"), Text))
                for (string line; (line = data.ReadLine()) != null;)
                {
                    var file = FtpFile.Parse(line);
                    if (file != null) result.Add(file);
                }
            if (Reply() / 100 != 2) throw new ComError(Errors.ProtocolError);
            return result;
        }

        /// <summary>Opens the data connection for a command, passive or active as PassiveMode says.</summary>
        Stream OpenData(string command)
        {
            if (PassiveMode != 0)
            {
                if (Command("PASV") != 227) throw new ComError(Errors.ProtocolError);
                var m = Regex.Match(LastResponse, @"(\d+),(\d+),(\d+),(\d+),(\d+),(\d+)");
                var data = new TcpClient();
                data.Connect(string.Join(".", m.Groups[1], m.Groups[2], m.Groups[3], m.Groups[4]),
                    int.Parse(m.Groups[5].Value) * 256 + int.Parse(m.Groups[6].Value));
                if (Command(command) / 100 != 1) { data.Close(); throw new ComError(Errors.NotFound); }
                return data.GetStream();
            }
            var listener = new TcpListener(((IPEndPoint)control.Client.LocalEndPoint).Address, 0);
            listener.Start();
            try
            {
                var here = (IPEndPoint)listener.LocalEndpoint;
                if (Command("PORT " + here.Address.ToString().Replace('.', ',') + "," + (here.Port >> 8) + "," + (here.Port & 255)) / 100 != 2)
                    throw new ComError(Errors.ProtocolError);
                if (Command(command) / 100 != 1) throw new ComError(Errors.NotFound);
                return listener.AcceptTcpClient().GetStream();
            }
            finally { listener.Stop(); }
        }
    }

    public class FtpServerClass : FtpServer { }

    /// <summary>One entry of a directory listing.</summary>
    public class FtpFile
    {
        public string Name { get; private set; }
        public bool IsDirectory { get; private set; }
        public long Size { get; private set; }
        /// <summary>The time of the last change, in seconds since 1970-01-01 UTC.</summary>
        public long DateSeconds { get; private set; }
        /// <summary>The same time as local date and time.</summary>
        public string Date { get; private set; } = "";

        /// <summary>An MLSD line ("type=file;size=12;modify=20241231235959; name"); null for the directory itself and its parent.</summary>
        internal static FtpFile Parse(string line)
        {
            int space = line.IndexOf(' ');
            if (space < 0) return null;
            var facts = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (var fact in line.Substring(0, space).Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries))
            {
                int eq = fact.IndexOf('=');
                if (eq > 0) facts[fact.Substring(0, eq)] = fact.Substring(eq + 1);
            }
            facts.TryGetValue("type", out var type);
            if (type == "cdir" || type == "pdir") return null;
            var file = new FtpFile { Name = line.Substring(space + 1), IsDirectory = string.Equals(type, "dir", StringComparison.OrdinalIgnoreCase) };
            if (facts.TryGetValue("size", out var size)) file.Size = long.Parse(size);
            if (facts.TryGetValue("modify", out var modify) && DateTime.TryParseExact(modify.Split('.')[0], "yyyyMMddHHmmss",
                CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal | DateTimeStyles.AdjustToUniversal, out var changed))
            {
                file.DateSeconds = (long)(changed - new DateTime(1970, 1, 1)).TotalSeconds;
                file.Date = changed.ToLocalTime().ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            }
            return file;
        }
    }
}
