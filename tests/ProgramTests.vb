' Starts the built program under Mono, as its users start it, with Mono's trace of Process.Start,
' which shows the address that the program hands over (no browser can open here).
Public Class ProgramTests
    Private Shared Function Run(argument As String, ByRef output As String) As String
        Dim configuration = New DirectoryInfo(AppContext.BaseDirectory).Parent.Name
        Dim exe = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "bin", configuration, "net48", "VisitHomePage.exe")
        Dim start As New ProcessStartInfo("mono") With {.RedirectStandardOutput = True, .RedirectStandardError = True}
        start.ArgumentList.Add("--trace=M:System.Diagnostics.Process:Start")
        start.ArgumentList.Add(Path.GetFullPath(exe))
        If argument IsNot Nothing Then start.ArgumentList.Add(argument)
        ' Now and then Mono's single-instance start-up cannot open the X display and crashes before
        ' the program runs; such a start is tried again, at most three times in all.
        Dim exitCode, attempts As Integer
        Do
            Using program = Process.Start(start)
                Dim errors = program.StandardError.ReadToEndAsync()
                output = program.StandardOutput.ReadToEnd()
                Assert.True(program.WaitForExit(60000), "the program did not end")
                exitCode = program.ExitCode
                output &= errors.Result
            End Using
            attempts += 1
        Loop While exitCode <> 0 AndAlso output.Contains("Could not open display") AndAlso attempts < 3
        Assert.Equal(0, exitCode)
        Dim handed = Regex.Match(output, "ENTER: System\.Diagnostics\.Process:Start \(string\)\(\[STRING:0x[0-9a-f]+:(.*)\]\)")
        Return If(handed.Success, handed.Groups(1).Value, Nothing)
    End Function

    <Fact>
    Public Sub NoArgumentOpensTheHomePage()
        Assert.Equal("http://www.evlarix.example", Run(Nothing, ""))
    End Sub

    <Fact>
    Public Sub KeywordOpensItsPage()
        Assert.Equal("http://www.evlarix.example/buy.html", Run("Buy", ""))
    End Sub

    <Fact>
    Public Sub OnlyTheTextBeforeTheFirstSlashIsMatched()
        Assert.Equal("http://www.evlarix.example/support/dj-audio-editor-help.html", Run("Help_DJAudioEditor/x/y", ""))
    End Sub

    <Fact>
    Public Sub PageThatCannotBeOpenedEndsSilently()
        Dim output As String = Nothing
        Run(Nothing, output)
        Assert.Contains("EXCEPTION handling: System.ComponentModel.Win32Exception", output)
        Assert.DoesNotContain("at VisitHomePage.", output)
    End Sub
End Class
