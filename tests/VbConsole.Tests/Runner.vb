Imports System.IO

''' <summary>Runs a console program's exe under Mono as its user does: the lines are typed, the output is read back.</summary>
Public Module Runner

    ''' <summary>The repository's root, above the test assembly's bin folder.</summary>
    Public ReadOnly Root As String = FindRoot()

    Private Function FindRoot() As String
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(folder, "Directory.Build.props"))
            folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
        Loop
        Return folder
    End Function

    ''' <summary>Runs part's program (its exe under part/src/bin) in workDir, typing the lines, and returns its output.</summary>
    Public Function RunIn(workDir As String, part As String, exe As String, ParamArray lines As String()) As String
        Dim configuration = Path.GetFileName(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)))
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Root, part, "src", "bin", configuration, "net48", exe & ".exe") & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True,
            .RedirectStandardError = True, .WorkingDirectory = workDir}
        Using p = Process.Start(info)
            Dim errors = p.StandardError.ReadToEndAsync()
            For Each line In lines
                p.StandardInput.WriteLine(line)
            Next
            p.StandardInput.Close()
            Dim output = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(120000) Then p.Kill()
            Return output.Result & errors.Result
        End Using
    End Function

    Public Function Run(part As String, exe As String, ParamArray lines As String()) As String
        Return RunIn(Root, part, exe, lines)
    End Function

End Module
