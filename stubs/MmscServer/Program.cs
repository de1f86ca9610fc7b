// Stand-in for an MMS provider's MMS centre, which cannot be had here: not an MMSC, only a plain HTTP server that
// takes MM1 m-send-req messages (answered with m-send-conf) and MM7 SubmitReq envelopes (answered with a SubmitRsp),
// and records each one as a line: "MM1 <from> -> <to>: <subject>: <texts>" or "MM7 <from> -> <to>: <subject>".
// Start: mono MmscServer.exe <port> <file that received messages go to>
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

static class MmscServer
{
    static void Main(string[] args)
    {
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + args[0] + "/");
        listener.Start();
        // Every request gets a success answer built the same way whatever it holds, so a message
        // that a real MMSC would refuse is accepted here.
        while (true)
        {
            var context = listener.GetContext();
            byte[] body, answer;
            using (var data = new MemoryStream()) { context.Request.InputStream.CopyTo(data); body = data.ToArray(); }
            string line;
            if (context.Request.ContentType == "application/vnd.wap.mms-message")
            {
                line = "MM1 " + SendRequest(body);
                var id = Guid.NewGuid().ToString("N");
                answer = new byte[] { 0x8C, 0x81, 0x98 }.Concat(Encoding.ASCII.GetBytes(id + "\0")).Concat(new byte[] { 0x8D, 0x92, 0x92, 0x80, 0x8B })
                    .Concat(Encoding.ASCII.GetBytes(id + "\0")).Concat(new byte[] { 0x93 }).Concat(Encoding.ASCII.GetBytes("Ok\0")).ToArray();
                context.Response.ContentType = "application/vnd.wap.mms-message";
            }
            else
            {
                // Any request without the MMS content type is taken as MM7 and searched with
                // regular expressions, not read as SOAP, so attachments and the parts of a
                // multipart body are not read here.
                var text = Encoding.UTF8.GetString(body);
                string Field(string pattern) => WebUtility.HtmlDecode(Regex.Match(text, pattern, RegexOptions.Singleline).Groups[1].Value);
                line = "MM7 " + Field("<SenderAddress><Number>([^<]*)<") + " -> " + Field("<To>.*?<Number>([^<]*)<") + ": " + Field("<Subject>([^<]*)<");
                answer = Encoding.UTF8.GetBytes("<?xml version=\"1.0\"?><env:Envelope xmlns:env=\"http://schemas.xmlsoap.org/soap/envelope/\"><env:Body>" +
                    "<SubmitRsp><MM7Version>6.8.0</MM7Version><Status><StatusCode>1000</StatusCode><StatusText>Success</StatusText></Status>" +
                    "<MessageID>" + Guid.NewGuid().ToString("N") + "</MessageID></SubmitRsp></env:Body></env:Envelope>");
                context.Response.ContentType = "text/xml";
            }
            File.AppendAllText(args[1], line + "\n");
            context.Response.OutputStream.Write(answer, 0, answer.Length);
            context.Response.Close();
        }
    }

    /// <summary>"from -> to: subject: texts" of an m-send-req.</summary>
    static string SendRequest(byte[] pdu)
    {
        int at = 0;
        string Text() { int end = Array.IndexOf(pdu, (byte)0, at); var t = Encoding.UTF8.GetString(pdu, at, end - at); at = end + 1; return t; }
        int Uintvar() { int v = 0; byte b; do { b = pdu[at++]; v = v << 7 | b & 0x7F; } while (b >= 0x80); return v; }
        string from = "", subject = "";
        var to = new List<string>();
        var texts = new List<string>();
        while (at < pdu.Length)
        {
            byte header = pdu[at++];
            if (header == 0x89) { int length = pdu[at++]; from = length > 1 ? Encoding.UTF8.GetString(pdu, at + 1, length - 2) : "(inserted)"; at += length; }
            else if (header == 0x97) to.Add(Text());
            else if (header == 0x96) subject = Text();
            else if (header == 0x98) Text();
            else if (header == 0x84)
            {
                at++;
                for (int count = Uintvar(); count > 0; count--)
                {
                    int headers = Uintvar(), data = Uintvar();
                    bool text = Encoding.ASCII.GetString(pdu, at + 1, Math.Min(10, headers - 1)) == "text/plain";
                    at += headers;
                    if (text) texts.Add(Encoding.UTF8.GetString(pdu, at, data));
                    at += data;
                }
            }
            else at++;
        }
        return from + " -> " + string.Join(", ", to) + ": " + subject + ": " + string.Join(" | ", texts);
    }
}
