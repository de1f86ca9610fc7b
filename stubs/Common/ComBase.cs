// Part of the replacements for the COM libraries (not the originals): the members that every object of them has, and
// the error codes. Compiled into each replacement library, in that library's namespace.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;

#if AEMAILLIB
namespace AEMAILLib
#elif AXMSCTRL
namespace AXmsCtrl
#else
namespace ASOCKETLib
#endif
{
    /// <summary>Version text, LastError and its description: what every object of the library offers.</summary>
    public abstract class ComBase
    {
        public string Build => typeof(ComBase).Assembly.GetName().Version.ToString();
        public string Module => typeof(ComBase).Assembly.GetName().Name + ".dll (managed replacement)";
        /// <summary>This replacement is never a registered copy.</summary>
        public string ExpirationDate => "Not registered";
        public int LastError { get; protected set; }
        public string GetErrorDescription(int code) => Errors.Describe(code);
        public virtual void Clear() { LastError = 0; }

        /// <summary>A path as the callers write it (Windows separators, perhaps a drive letter), made usable here.</summary>
        protected internal static string LocalPath(object path)
        {
            var text = Convert.ToString(path);
            if (Path.DirectorySeparatorChar != '/') return text;
            text = text.Replace('\\', '/');
            return text.Length >= 2 && text[1] == ':' && char.IsLetter(text[0]) ? text.Substring(2) : text;
        }

        /// <summary>Runs one operation: LastError becomes 0, or the code of what went wrong.</summary>
        protected void Try(Action work)
        {
            LastError = 0;
            try { work(); }
            catch (Exception e) { LastError = Errors.From(e); }
        }

        /// <summary>Runs an operation as Try does, then runs failed when it set LastError.</summary>
        protected void Try(Action work, Action failed)
        {
            Try(work);
            if (LastError != 0) failed();
        }

        protected T Try<T>(Func<T> work, T failed = default(T))
        {
            T result = failed;
            Try(() => { result = work(); });
            return LastError == 0 ? result : failed;
        }
    }

    /// <summary>An operation that failed with one of the codes of <see cref="Errors"/>.</summary>
    public class ComError : Exception
    {
        public int Code { get; }
        public ComError(int code) : base(Errors.Describe(code)) { Code = code; }
    }

    /// <summary>All error codes of the libraries and their descriptions, in one place.</summary>
    public static class Errors
    {
        public const int InvalidParameter = 1001, HostNotFound = 1002, ConnectFailed = 1003, NotConnected = 1004,
            Timeout = 1005, NetworkError = 1006, ProtocolError = 1007, NoMoreItems = 1008, FileError = 1009,
            AuthenticationFailed = 1010, NotFound = 1011, Refused = 1012, Unreachable = 1013, HttpStatus = 1014,
            AccessRejected = 1015, HostKeyRefused = 1016, MibSyntax = 1017, NotImplemented = 1099;

        static readonly Dictionary<int, string> texts = new Dictionary<int, string>
        {
            [0] = "Success",
            [InvalidParameter] = "Invalid parameter",
            [HostNotFound] = "Host not found",
            [ConnectFailed] = "Connection refused or could not be made",
            [NotConnected] = "Not connected",
            [Timeout] = "Operation timed out",
            [NetworkError] = "Network read or write failed",
            [ProtocolError] = "Unexpected answer from the remote side",
            [NoMoreItems] = "No (more) items",
            [FileError] = "Local file could not be read or written",
            [AuthenticationFailed] = "Authentication failed",
            [NotFound] = "Not found",
            [Refused] = "Request refused by the remote side",
            [Unreachable] = "Destination unreachable",
            [HttpStatus] = "The web server answered with an error status",
            [AccessRejected] = "Access rejected",
            [HostKeyRefused] = "Host key not accepted",
            [MibSyntax] = "MIB file holds no definitions that could be read",
            [NotImplemented] = "Not available in this replacement",
        };

        public static string Describe(int code) => texts.TryGetValue(code, out var text) ? text : "Unknown error " + code;

        public static int From(Exception e)
        {
            if (e is ComError c) return c.Code;
            if (e is System.Reflection.TargetInvocationException && e.InnerException != null) return From(e.InnerException);
            if (e is SocketException s)
            {
                switch (s.SocketErrorCode)
                {
                    case SocketError.HostNotFound: case SocketError.NoData: case SocketError.TryAgain: return HostNotFound;
                    case SocketError.TimedOut: return Timeout;
                    case SocketError.ConnectionRefused: return ConnectFailed;
                    case SocketError.HostUnreachable: case SocketError.NetworkUnreachable: return Unreachable;
                    default: return NetworkError;
                }
            }
            if (e is TimeoutException) return Timeout;
            if (e is ArgumentException || e is FormatException || e is UriFormatException) return InvalidParameter;
            if (e is FileNotFoundException || e is DirectoryNotFoundException || e is UnauthorizedAccessException) return FileError;
            if (e is IOException && e.InnerException is SocketException inner) return From(inner);
            if (e is IOException) return NetworkError;
            if (e is WebException w)
                return w.Status == WebExceptionStatus.NameResolutionFailure ? HostNotFound
                    : w.Status == WebExceptionStatus.Timeout ? Timeout
                    : w.Status == WebExceptionStatus.ConnectFailure ? ConnectFailed : NetworkError;
            if (e.InnerException != null) return From(e.InnerException);
            return ProtocolError;
        }
    }
}
