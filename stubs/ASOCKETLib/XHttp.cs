// Replacement for the ASOCKETLib COM library (not the original): an HTTP(S) client that fetches one page.
using System;
using System.IO;
using System.Net;
using System.Text;

namespace ASOCKETLib
{
    public class XHttp : ComBase
    {
        // ReadHeader's selectors: the numbering of the Windows HTTP query flags (1 = Content-Type, 37 = Server, ...).
        static readonly string[] HeaderNames =
        {
            "MIME-Version", "Content-Type", "Content-Transfer-Encoding", "Content-ID", "Content-Description",
            "Content-Length", "Content-Language", "Allow", "Public", "Date", "Expires", "Last-Modified", "Message-ID",
            "URI", "Derived-From", "Cost", "Link", "Pragma", "Version", null, null, null, null, "Connection", "Accept",
            "Accept-Charset", "Accept-Encoding", "Accept-Language", "Authorization", "Content-Encoding", "Forwarded",
            "From", "If-Modified-Since", "Location", "Orig-URI", "Referer", "Retry-After", "Server", "Title",
            "User-Agent", "WWW-Authenticate", "Proxy-Authenticate", "Accept-Ranges", "Set-Cookie", "Cookie",
        };

        WebHeaderCollection headers;
        string body;

        public int UseSSL { get; set; }
        public int UsePost { get; set; }
        public string PostData { get; set; } = "";
        public string WebAccount { get; set; } = "";
        public string WebPassword { get; set; } = "";

        public override void Clear()
        {
            headers = null;
            body = null;
            UseSSL = UsePost = 0;
            PostData = WebAccount = WebPassword = "";
            base.Clear();
        }

        /// <summary>Requests the URL (a scheme is optional) and keeps the answer for ReadHeader and ReadData.</summary>
        public void Connect(string url) => Try(() =>
        {
            headers = null;
            body = null;
            if (string.IsNullOrWhiteSpace(url)) throw new ComError(Errors.InvalidParameter);
            if (!url.Contains("://")) url = (UseSSL != 0 ? "https://" : "http://") + url;
            var request = (HttpWebRequest)WebRequest.Create(url);
            if (WebAccount != "") request.Credentials = new NetworkCredential(WebAccount, WebPassword);
            if (UsePost != 0)
            {
                request.Method = "POST";
                request.ContentType = "application/x-www-form-urlencoded";
                var data = Encoding.UTF8.GetBytes(PostData ?? "");
                using (var s = request.GetRequestStream()) s.Write(data, 0, data.Length);
            }
            HttpWebResponse response;
            try { response = (HttpWebResponse)request.GetResponse(); }
            catch (WebException e) when (e.Response != null) { response = (HttpWebResponse)e.Response; }
            using (response)
            using (var reader = new StreamReader(response.GetResponseStream()))
            {
                headers = response.Headers;
                body = reader.ReadToEnd();
                if ((int)response.StatusCode >= 400) throw new ComError(Errors.HttpStatus);
            }
        });

        public string ReadHeader(int header) => Try(() =>
        {
            if (headers == null) throw new ComError(Errors.NotConnected);
            string name = header >= 0 && header < HeaderNames.Length ? HeaderNames[header] : null;
            if (name == null) throw new ComError(Errors.InvalidParameter);
            return headers[name] ?? throw new ComError(Errors.NotFound);
        }, "");

        public string ReadData() => Try(() => body ?? throw new ComError(Errors.NotConnected), "");

        public void Disconnect() => Try(() =>
        {
            if (headers == null) throw new ComError(Errors.NotConnected);
            headers = null;
            body = null;
        });
    }

    public class XHttpClass : XHttp { }

    /// <summary>The name the Visual Basic pages use for the same object.</summary>
    public class Http : XHttp { }
}
