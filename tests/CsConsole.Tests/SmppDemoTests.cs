/*
 * Tests SMPP sending against a local SMSC on port 2775. Three tests run the SmppDemo program: with
 * default provider settings, with typed settings and bad recipients, and with a wrong password.
 * The last test uses AXmsCtrl's SmsProtocolSmpp directly. It binds a receiver and a transmitter
 * and checks that a Unicode message reaches the receiver whose address range matches.
 */
using System.IO;
using System.Text.RegularExpressions;
using Xunit;

public class SmppDemoTests
{
    // tests/peers.sh runs the SMSC stand-in on 127.0.0.1:2775 with the accounts of tests/smsc/accounts.txt;
    // stubs/AXmsCtrl/setup.sh made the install root whose default provider file points at it
    const string Submitted = "/tmp/smpp-tests/submitted.txt";

    /// <summary>
    /// Checks one good run from end to end. The reference printed after "Message Reference:" is
    /// read from the output, and it must appear in the DELIVERED status line and in front of the
    /// recipient in the SMSC's submitted file.
    /// </summary>
    static void AssertSentAndDelivered(string output, string recipient)
    {
        Assert.Contains("Connect, result: 0 (Success)", output);
        Assert.Contains("Send, result: 0 (Success)", output);
        // If no reference is printed, Groups[1].Value is an empty string, not null.
        var reference = Regex.Match(output, @"Message Reference: (\S+)").Groups[1].Value;
        Assert.Contains("Status (" + reference + "): 2 (DELIVERED)", output);
        Assert.Contains(reference + "  -> " + recipient + ": ", File.ReadAllText(Submitted));
        Assert.Contains("Disconnected.", output);
    }

    [Fact]
    public void SendsThroughTheDefaultProviderOrTypedSettings()
    {
        // An empty first line makes the program use the default provider, so the printed settings
        // must be those from that provider's file.
        var output = Runner.Run("005_SmppDemo/src", "SmppDemo", "", "+31600000001");
        Assert.Contains("  Server: 127.0.0.1\n  ServerPort: 2775\n  SystemID: smpptest\n", output);
        AssertSentAndDelivered(output, "+31600000001");
        // typed settings; a recipient without '+' and a lone '+' are asked again
        output = Runner.Run("005_SmppDemo/src", "SmppDemo", "127.0.0.1", "", "smpptest", "Smpp-Pass", "31600000002", "+", "+31600000002");
        // The second typed line is empty, yet port 2775 must still be printed.
        Assert.Contains("  ServerPort: 2775\n", output);
        // From the first "Enter recipient" on, there must be three prompts: one for 31600000002
        // (no '+'), one for the lone '+', and one for +31600000002, which is accepted. A count of
        // 3 proves that both bad entries were asked again.
        Assert.Equal(3, Regex.Matches(output.Substring(output.IndexOf("Enter recipient")), "  > ").Count);
        AssertSentAndDelivered(output, "+31600000002");
    }

    [Fact]
    public void WrongPasswordSkipsTheSend()
    {
        var output = Runner.Run("005_SmppDemo/src", "SmppDemo", "127.0.0.1", "2775", "smpptest", "wrong");
        Assert.Contains("Connect, result: 1010 (Authentication failed)", output);
        // With no recipient prompt, the send step was skipped after authentication failed.
        Assert.DoesNotContain("Enter recipient", output);
        Assert.Contains("Ready.", output);
    }

    [Fact]
    public void AReceiverGetsTheMessagesForItsAddressRange()
    {
        var constants = new AXmsCtrl.SmsConstants();
        // Local helper that builds a client for the test account on the local SMSC. The two
        // clients differ only in bind mode and address range.
        AXmsCtrl.SmsProtocolSmpp Bound(int mode, string range) => new AXmsCtrl.SmsProtocolSmpp
        {
            Server = "127.0.0.1", ServerPort = 2775, SystemID = "smpptest", SystemPassword = "Smpp-Pass", SystemMode = mode, AddressRange = range,
        };
        // The receiver binds first, only for +31600000040, and the transmitter sends after it.
        var receiver = Bound(constants.asSMPPMODE_RECEIVER, "+31600000040");
        receiver.Connect();
        Assert.Equal(0, receiver.LastError);
        var sender = Bound(constants.asSMPPMODE_TRANSMITTER, "");
        sender.Connect();
        // The message is held in an object variable because Send takes it by ref. Its non-ASCII
        // text in Unicode format checks that both the text and the format come back unchanged.
        object message = new AXmsCtrl.SmsMessage { Recipient = "+31600000040", Data = "Über the SMSC", Format = constants.asMESSAGEFORMAT_UNICODE };
        sender.Send(ref message);
        Assert.Equal(0, sender.LastError);
        sender.Disconnect();
        AXmsCtrl.SmsMessage received = null;
        // Polls up to 50 times, 100 ms apart, for about 5 seconds. It stops as soon as
        // GetFirstMessage returns a message; if none arrives, received stays null.
        for (int i = 0; i < 50 && (received = receiver.GetFirstMessage()) == null; i++) System.Threading.Thread.Sleep(100);
        Assert.Equal("Über the SMSC", received.Data);
        Assert.Equal(constants.asMESSAGEFORMAT_UNICODE, received.Format);
        // Only one message went to this address range, so there must be no next one, and LastError
        // must be non-zero.
        Assert.Null(receiver.GetNextMessage());
        Assert.NotEqual(0, receiver.LastError);
        receiver.Disconnect();
    }
}
