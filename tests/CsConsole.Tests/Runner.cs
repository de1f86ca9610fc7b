using System;
using System.Diagnostics;
using System.IO;

/// <summary>Runs a console program's exe under Mono as its user does: the lines are typed, the output is read back.</summary>
static class Runner
{
    /// <summary>The repository's root, above the test assembly's bin folder.</summary>
    public static readonly string Root = FindRoot();

    static string FindRoot()
    {
        var folder = AppDomain.CurrentDomain.BaseDirectory;
        while (!File.Exists(Path.Combine(folder, "Directory.Build.props"))) folder = Path.GetDirectoryName(folder.TrimEnd('/'));
        return folder;
    }

    /// <summary>Runs part's program (its exe under part/src/bin, or under project's bin) in workDir, typing the lines.</summary>
    public static string RunIn(string workDir, string project, string exe, params string[] lines)
    {
        var configuration = Path.GetFileName(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/')));
        var path = Path.Combine(Root, project, "bin", configuration, "net48", exe + ".exe");
        var info = new ProcessStartInfo("mono", "\"" + path + "\"")
        {
            UseShellExecute = false, RedirectStandardInput = true, RedirectStandardOutput = true,
            RedirectStandardError = true, WorkingDirectory = workDir,
        };
        using (var p = Process.Start(info))
        {
            var errors = p.StandardError.ReadToEndAsync();
            foreach (var line in lines) p.StandardInput.WriteLine(line);
            p.StandardInput.Close();
            var output = p.StandardOutput.ReadToEndAsync();
            if (!p.WaitForExit(120000)) p.Kill();
            return output.Result + errors.Result;
        }
    }

    public static string Run(string project, string exe, params string[] lines) => RunIn(Root, project, exe, lines);

    /// <summary>A new empty folder for a run's files.</summary>
    public static string NewFolder()
    {
        var folder = Path.Combine(Path.GetTempPath(), "tests-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(folder);
        return folder;
    }
}
