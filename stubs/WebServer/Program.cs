// Stand-in for the ASP.NET web server (IIS, or Mono's xsp4, which does not start here): not a real web server, only
// ASP.NET's own hosting API serving one site folder on 127.0.0.1 through an HttpListener. Its exe must also sit in the
// site's bin/ folder, from where ASP.NET loads it into the site's application domain.
// Start: mono WebServer.exe <site folder> <port>
using System;
using System.IO;
using System.Net;
using System.Threading;
using System.Web;
using System.Web.Hosting;

public class WebServer : MarshalByRefObject
{
    static void Main(string[] args)
    {
        var server = (WebServer)ApplicationHost.CreateApplicationHost(typeof(WebServer), "/", Path.GetFullPath(args[0]));
        server.Serve(int.Parse(args[1]));
    }

    public override object InitializeLifetimeService() => null;

    /// <summary>Runs inside the site's application domain: every request goes to ASP.NET.</summary>
    public void Serve(int port)
    {
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        Console.WriteLine("Serving http://127.0.0.1:" + port + "/");
        while (true)
        {
            var context = listener.GetContext();
            ThreadPool.QueueUserWorkItem(_ =>
            {
                try { HttpRuntime.ProcessRequest(new Request(context)); }
                catch (Exception e) { Console.Error.WriteLine(e); context.Response.Abort(); }
            });
        }
    }
}

/// <summary>One request as ASP.NET asks for it: method, headers and posted body in; status, headers and body out.</summary>
class Request : SimpleWorkerRequest
{
    readonly HttpListenerContext context;
    readonly byte[] body;

    public Request(HttpListenerContext context)
        : base(context.Request.Url.AbsolutePath.TrimStart('/'), context.Request.Url.Query.TrimStart('?'), TextWriter.Null)
    {
        this.context = context;
        using (var content = new MemoryStream())
        {
            context.Request.InputStream.CopyTo(content);
            body = content.ToArray();
        }
    }

    public override string GetHttpVerbName() => context.Request.HttpMethod;
    public override string GetKnownRequestHeader(int index) => context.Request.Headers[GetKnownRequestHeaderName(index)];
    public override string GetUnknownRequestHeader(string name) => context.Request.Headers[name];
    public override byte[] GetPreloadedEntityBody() => body;
    public override bool IsEntireEntityBodyIsPreloaded() => true;
    public override string GetRemoteAddress() => context.Request.RemoteEndPoint.Address.ToString();
    public override int GetLocalPort() => context.Request.LocalEndPoint.Port;

    public override void SendStatus(int statusCode, string statusDescription)
    {
        context.Response.StatusCode = statusCode;
        context.Response.StatusDescription = statusDescription;
    }

    public override void SendKnownResponseHeader(int index, string value) => SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value);

    public override void SendUnknownResponseHeader(string name, string value)
    {
        if (name.Equals("Content-Length", StringComparison.OrdinalIgnoreCase)) context.Response.ContentLength64 = long.Parse(value);
        else if (name.Equals("Content-Type", StringComparison.OrdinalIgnoreCase)) context.Response.ContentType = value;
        else if (!name.Equals("Transfer-Encoding", StringComparison.OrdinalIgnoreCase)) context.Response.AppendHeader(name, value);
    }

    public override void SendResponseFromMemory(byte[] data, int length) => context.Response.OutputStream.Write(data, 0, length);
    public override void EndOfRequest() => context.Response.Close();
}
