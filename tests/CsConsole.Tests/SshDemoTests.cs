/*
 * Checks SSH command runs against a local sshd. The SshDemo program must run with a password and
 * with a key file, and report a wrong password as error 1010 plus the server's ProtocolError.
 * SshClass is then used directly to check that, with AcceptHostKey 0, only a host key already
 * listed in known_hosts is accepted.
 */
using ASOCKETLib;
using Xunit;

public class SshDemoTests
{
    // tests/peers.sh makes the user, its password and its key, and runs sshd on 127.0.0.1:22
    const string Key = "/tmp/sshd-tests/client_key";

    [Fact]
    public void RunsTheCommandWithPasswordOrKey()
    {
        // Typed lines: host, user, password, an empty key path, and a command that writes "out" to
        // stdout, "err" to stderr and then the user name, so the two streams can be told apart.
        var output = Runner.Run("015_SshDemo/src", "SshDemo", "127.0.0.1", "sshtest", "Secret-123", "", "echo out; echo err >&2; id -un");
        Assert.Contains("Run, result: 0 (Success)", output);
        Assert.DoesNotContain("ProtocolError", output);
        Assert.Contains("STDERR: \nerr\n", output);
        Assert.Contains("STDOUT: \nout\nsshtest\n", output);
        // Second run: empty password and the key file path instead.
        output = Runner.Run("015_SshDemo/src", "SshDemo", "127.0.0.1", "sshtest", "", Key, "id -un");
        Assert.Contains("Run, result: 0 (Success)", output);
        Assert.Contains("STDOUT: \nsshtest\n", output);
    }

    [Fact]
    public void WrongPasswordIsAProtocolError()
    {
        var output = Runner.Run("015_SshDemo/src", "SshDemo", "127.0.0.1", "sshtest", "wrong", "", "id -un");
        Assert.Contains("Run, result: 1010 (Authentication failed)", output);
        Assert.Contains("ProtocolError: Permission denied", output);
        Assert.DoesNotContain("STDOUT", output);
    }

    [Fact]
    public void OnlyAKnownHostKeyIsTakenWhenNotAccepted()
    {
        // tests/peers.sh writes the server's key into ~/.ssh/known_hosts for 127.0.0.1, not for localhost
        var ssh = new SshClass { Host = "localhost", UserName = "sshtest", Password = "Secret-123", Command = "id -un", AcceptHostKey = 0 };
        // localhost has no known_hosts entry, so the run must fail with HostKeyRefused and leave
        // StdOut empty.
        ssh.Run();
        Assert.Equal(Errors.HostKeyRefused, ssh.LastError);
        Assert.Equal("", ssh.StdOut);
        // The same object is reused after the failure; only Host changes, to the address whose key
        // is listed.
        ssh.Host = "127.0.0.1";
        ssh.Run();
        Assert.Equal(0, ssh.LastError);
        Assert.Equal("sshtest\n", ssh.StdOut);
    }
}
