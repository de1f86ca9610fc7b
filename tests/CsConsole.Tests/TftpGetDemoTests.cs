/*
 * Checks TFTP downloads. The TftpGetDemo program must fetch test.txt byte for byte into its
 * working folder. A direct TftpServerClass Get for a missing file must report NotFound and create
 * no local file.
 */
using System.IO;
using ASOCKETLib;
using Xunit;

public class TftpGetDemoTests
{
    /// <summary>
    /// The copy in the repository that the TFTP server serves, used to compare the downloaded
    /// bytes.
    /// </summary>
    static readonly string Served = Path.Combine(Runner.Root, "tests", "tftp", "test.txt");

    [Fact]
    public void DownloadsTestTxt()
    {
        var folder = Runner.NewFolder();
        // The program runs in a new empty folder with no typed lines, so the test.txt found
        // afterwards can only come from this download.
        var output = Runner.RunIn(folder, "007_TftpGetDemo/src", "TftpGetDemo");
        Assert.Contains("Get, result: 0 (Success)", output);
        Assert.Equal(File.ReadAllBytes(Served), File.ReadAllBytes(Path.Combine(folder, "test.txt")));
    }

    [Fact]
    public void MissingRemoteFileWritesNothing()
    {
        var local = Path.Combine(Runner.NewFolder(), "missing.txt");
        var tftp = new TftpServerClass();
        tftp.Get("127.0.0.1", "missing.txt", local);
        Assert.Equal(Errors.NotFound, tftp.LastError);
        Assert.False(File.Exists(local));
    }
}
