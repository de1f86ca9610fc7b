// Replacement for the AXmsCtrl COM library (not the original): the message, delivery status and constants objects,
// and what the protocol objects share (provider files, log file).
using System;
using System.IO;
using System.Linq;

namespace AXmsCtrl
{
    public class SmsConstants
    {
        public int asMESSAGEFORMAT_TEXT => 0;
        public int asMESSAGEFORMAT_TEXT_FLASH => 1;
        public int asMESSAGEFORMAT_TEXT_MULTIPART => 2;
        public int asMESSAGEFORMAT_UNICODE => 3;
        public int asMESSAGEFORMAT_UNICODE_FLASH => 4;
        public int asMESSAGEFORMAT_UNICODE_MULTIPART => 5;
        public int asMESSAGEFORMAT_DATA => 6;
        public int asMESSAGEFORMAT_DATA_UDH => 7;
        // SMPP bind modes, in the order the callers list them
        public int asSMPPMODE_TRANSCEIVER => 0;
        public int asSMPPMODE_TRANSMITTER => 1;
        public int asSMPPMODE_RECEIVER => 2;
    }

    public class SmsConstantsClass : SmsConstants { }

    /// <summary>A short message: to send (Recipient, Data, Format) or received (Sender, Time too).</summary>
    public class SmsMessage
    {
        public string Recipient { get; set; } = "";
        public string Sender { get; set; } = "";
        /// <summary>Text, or for the data formats the bytes as hexadecimal digits.</summary>
        public string Data { get; set; } = "";
        /// <summary>One of the asMESSAGEFORMAT_* constants.</summary>
        public int Format { get; set; }
        /// <summary>Non-zero: ask for a delivery report.</summary>
        public int RequestDeliveryStatus { get; set; }
        public string Time { get; internal set; } = "";

        public void Clear()
        {
            Recipient = Sender = Data = Time = "";
            Format = RequestDeliveryStatus = 0;
        }
    }

    public class SmsMessageClass : SmsMessage { }

    /// <summary>What the provider knows of a sent message.</summary>
    public class SmsDeliveryStatus
    {
        static readonly string[] States = { "UNKNOWN", "ENROUTE", "DELIVERED", "EXPIRED", "DELETED", "UNDELIVERABLE", "ACCEPTED", "UNKNOWN", "REJECTED" };

        /// <summary>The SMPP message state: 1 en route, 2 delivered, 3 expired, 4 deleted, 5 undeliverable, 6 accepted, 7 unknown, 8 rejected.</summary>
        public int Status { get; }
        public string StatusDescription => States[Status >= 0 && Status < States.Length ? Status : 0];
        /// <summary>Whether the state is final.</summary>
        public bool IsCompleted => Status >= 2 && Status != 7;
        public string StatusCompletedTime { get; }

        internal SmsDeliveryStatus(int status, string completed)
        {
            Status = status;
            StatusCompletedTime = completed;
        }
    }

    /// <summary>What the protocol objects share: provider files and the log file.</summary>
    public abstract class SmsProtocol : ComBase
    {
        /// <summary>The file the protocol's traffic is written to, when set.</summary>
        public string LogFile { get; set; } = "";

        /// <summary>The properties that a provider file holds.</summary>
        protected abstract string[] ProviderSettings { get; }

        /// <summary>Reads a provider file: "Name=Value" lines, one for each setting.</summary>
        public void ProviderLoadConfig(object file) => Try(() =>
        {
            foreach (var line in File.ReadAllLines(LocalPath(file)))
            {
                int eq = line.IndexOf('=');
                if (eq <= 0 || !ProviderSettings.Contains(line.Substring(0, eq).Trim())) continue;
                var property = GetType().GetProperty(line.Substring(0, eq).Trim());
                property.SetValue(this, Convert.ChangeType(line.Substring(eq + 1).Trim(), property.PropertyType));
            }
        });

        /// <summary>Writes the provider settings as ProviderLoadConfig reads them.</summary>
        public void ProviderSaveConfig(object file) => Try(() =>
            File.WriteAllLines(LocalPath(file), ProviderSettings.Select(name => name + "=" + GetType().GetProperty(name).GetValue(this))));

        protected void Log(string text)
        {
            if (string.IsNullOrEmpty(LogFile)) return;
            try { File.AppendAllText(LocalPath(LogFile), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff ") + text + Environment.NewLine); }
            catch (IOException) { }
            catch (UnauthorizedAccessException) { }
        }
    }
}
