/*
 * Drives the Pop3Demo program against a local POP3 server. With the right password, the run must
 * list the Date, From and Subject of both stored messages and then disconnect. With a wrong
 * password, the connect must fail with 1010 and the program must go straight to its Ready prompt.
 */
using Xunit;

public class Pop3DemoTests
{
    // tests/peers.sh runs dovecot on 127.0.0.1:110 with user mailtest / Pop-Pass holding tests/mail/1.eml and 2.eml

    [Fact]
    public void ListsTheHeaders()
    {
        // The typed lines are host, account, password and an "n" for the program's last question.
        var output = Runner.Run("023_Pop3Demo/src", "Pop3Demo", "127.0.0.1", "mailtest", "Pop-Pass", "n");
        Assert.Contains("Connect, result: 0 (Success)", output);
        Assert.Contains("#Messages in inbox: 2", output);
        Assert.Contains("Mon, 14 Dec 2026 09:30:00 +0000\n  From: alice@mail.example\n  Subject: First test message\n", output);
        Assert.Contains("Tue, 15 Dec 2026 10:45:00 +0100\n  From: bob@mail.example\n  Subject: Second test message\n", output);
        Assert.Contains("Disconnected.", output);
    }

    [Fact]
    public void WrongPasswordSkipsToReady()
    {
        var output = Runner.Run("023_Pop3Demo/src", "Pop3Demo", "127.0.0.1", "mailtest", "wrong", "n");
        Assert.Contains("Connect, result: 1010 (Authentication failed)", output);
        // With no message count printed, the listing step was skipped after the failed connect.
        Assert.DoesNotContain("#Messages", output);
        Assert.Contains("Ready.", output);
    }
}
