using System.IO;
using System.Text.RegularExpressions;
using Xunit;

public class SmppDemoTests
{
    // tests/peers.sh runs the SMSC stand-in on 127.0.0.1:2775 with the accounts of tests/smsc/accounts.txt;
    // stubs/AXmsCtrl/setup.sh made the install root whose default provider file points at it
    const string Submitted = "/tmp/smpp-tests/submitted.txt";

    static void AssertSentAndDelivered(string output, string recipient)
    {
        Assert.Contains("Connect, result: 0 (Success)", output);
        Assert.Contains("Send, result: 0 (Success)", output);
        var reference = Regex.Match(output, @"Message Reference: (\S+)").Groups[1].Value;
        Assert.Contains("Status (" + reference + "): 2 (DELIVERED)", output);
        Assert.Contains(reference + "  -> " + recipient + ": ", File.ReadAllText(Submitted));
        Assert.Contains("Disconnected.", output);
    }

    [Fact]
    public void SendsThroughTheDefaultProviderOrTypedSettings()
    {
        var output = Runner.Run("005_SmppDemo/src", "SmppDemo", "", "+31600000001");
        Assert.Contains("  Server: 127.0.0.1\n  ServerPort: 2775\n  SystemID: smpptest\n", output);
        AssertSentAndDelivered(output, "+31600000001");
        // typed settings; a recipient without '+' and a lone '+' are asked again
        output = Runner.Run("005_SmppDemo/src", "SmppDemo", "127.0.0.1", "", "smpptest", "Smpp-Pass", "31600000002", "+", "+31600000002");
        Assert.Contains("  ServerPort: 2775\n", output);
        Assert.Equal(3, Regex.Matches(output.Substring(output.IndexOf("Enter recipient")), "  > ").Count);
        AssertSentAndDelivered(output, "+31600000002");
    }

    [Fact]
    public void WrongPasswordSkipsTheSend()
    {
        var output = Runner.Run("005_SmppDemo/src", "SmppDemo", "127.0.0.1", "2775", "smpptest", "wrong");
        Assert.Contains("Connect, result: 1010 (Authentication failed)", output);
        Assert.DoesNotContain("Enter recipient", output);
        Assert.Contains("Ready.", output);
    }
}
