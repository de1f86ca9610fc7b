// Replacement for the AXmsCtrl COM library (not the original): sends a short message through an SMS provider's
// HTTP gateway, by requesting the provider's URL template with the message filled in.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;

namespace AXmsCtrl
{
    public class SmsProtocolHttp : SmsProtocol
    {
        public string ProviderHost { get; set; } = "";
        public int ProviderPort { get; set; } = 80;
        /// <summary>The path and query for text messages, with %MESSAGEDATA%, %MESSAGERECIPIENT% and %MESSAGESENDER%.</summary>
        public string URLText { get; set; } = "";
        /// <summary>The same for Unicode messages; the text goes in as UCS-2 hexadecimal digits.</summary>
        public string URLUnicode { get; set; } = "";
        /// <summary>Text in the provider's answer that means sent, and text that means refused.</summary>
        public string ProviderSuccessResponse { get; set; } = "";
        public string ProviderErrorResponse { get; set; } = "";
        /// <summary>The provider's last answer.</summary>
        public string ProviderResponse { get; private set; } = "";

        protected override string[] ProviderSettings => new[] { "ProviderHost", "ProviderPort", "URLText", "URLUnicode",
            "ProviderSuccessResponse", "ProviderErrorResponse" };

        public override void Clear()
        {
            ProviderHost = URLText = URLUnicode = ProviderSuccessResponse = ProviderErrorResponse = ProviderResponse = LogFile = "";
            ProviderPort = 80;
            base.Clear();
        }

        public void Send(ref object message)
        {
            var sms = message as SmsMessage;
            ProviderResponse = "";
            Try(() =>
            {
                if (sms == null || string.IsNullOrWhiteSpace(ProviderHost)) throw new ComError(Errors.InvalidParameter);
                var c = new SmsConstants();
                bool unicode = sms.Format == c.asMESSAGEFORMAT_UNICODE || sms.Format == c.asMESSAGEFORMAT_UNICODE_FLASH || sms.Format == c.asMESSAGEFORMAT_UNICODE_MULTIPART;
                var data = unicode ? string.Concat(Encoding.BigEndianUnicode.GetBytes(sms.Data ?? "").Select(b => b.ToString("X2")))
                    : Uri.EscapeDataString(sms.Data ?? "");
                var path = (unicode ? URLUnicode : URLText).Replace("%MESSAGEDATA%", data)
                    .Replace("%MESSAGERECIPIENT%", Uri.EscapeDataString(sms.Recipient ?? ""))
                    .Replace("%MESSAGESENDER%", Uri.EscapeDataString(sms.Sender ?? ""));
                var url = "http://" + ProviderHost + ":" + ProviderPort + (path.StartsWith("/") ? "" : "/") + path;
                Log("> GET " + url);
                using (var client = new WebClient { Encoding = Encoding.UTF8 })
                    ProviderResponse = client.DownloadString(url);
                Log("< " + ProviderResponse);
                if (ProviderSuccessResponse != "" && ProviderResponse.Contains(ProviderSuccessResponse)) return;
                throw new ComError(ProviderErrorResponse != "" && ProviderResponse.Contains(ProviderErrorResponse) ? Errors.Refused : Errors.ProtocolError);
            });
        }
    }

    public class SmsProtocolHttpClass : SmsProtocolHttp { }
}
