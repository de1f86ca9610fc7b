/*
 * Runs the MsnSendDemo program with sender account, password, text and recipient typed in, then
 * checks its printed result and the line the receiving server wrote to its file.
 */
using System;
using System.IO;
using Xunit;

public class MsnSendDemoTests
{
    [Fact]
    public void SendsTheMessage()
    {
        // The GUID makes the text unique, so the Contains check on the shared file matches this
        // run's line and not one left by an earlier run.
        var text = "Hello from C# " + Guid.NewGuid().ToString("N");
        var output = Runner.Run("008_MsnSendDemo/src/MsnSendDemo", "MsnSendDemo", "sender@msn.example", "Msn-Pass", text, "friend@msn.example");
        Assert.Contains("Send, result: 0 (Success)", output);
        Assert.Contains("sender@msn.example -> friend@msn.example: " + text, File.ReadAllText("/tmp/msn-tests/received.txt"));
    }
}
