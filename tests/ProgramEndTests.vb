''' <summary>
''' The steps that end the program (End) run in a child process, started as stubs/start.sh starts
''' the exe, and are driven with xdotool.
''' </summary>
Public Class ProgramEndTests

    ''' <summary>
    ''' The exe path climbs four folders from the test output to the Debug build under src.
    ''' </summary>
    Function Child() As Process
        Dim exe = Path.GetFullPath(Path.Combine(ProgramFolder, "../../../../src/bin/Debug/net48/Internet Connector 1.0.exe"))
        Return Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
    End Function

    ''' <summary>
    ''' timeout ends a stuck xdotool after 20 s; only the first output line is kept, which for
    ''' search is the first matching window id.
    ''' </summary>
    Function Xdotool(arguments As String) As String
        Dim run = Process.Start(New ProcessStartInfo("timeout", "20 xdotool " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output = run.StandardOutput.ReadToEnd()
        run.WaitForExit()
        Return output.Split(ControlChars.Lf)(0)
    End Function

    <Fact>
    Public Sub UpgradeLinkOpensTheUpgradePageAndEndsTheProgram()
        NewFolder("UpgradeLink")
        Upgrade(Sub()
                    Dim program = Child()
                    ' --sync makes search wait until the upgrade window exists, and Return is then
                    ' sent to that window.
                    Dim window = Xdotool("search --sync --onlyvisible --name ""^Velritix InternetConnector upgrade available$""")
                    Xdotool("key --window " & window & " Return")
                    Assert.True(program.WaitForExit(10000))
                End Sub)
        ' The log is read after Upgrade has removed the page; WaitLog still waits for the
        ' upgrade.htm entry.
        Assert.Contains(Site & "upgrade.htm", WaitLog(Site & "upgrade.htm"))
    End Sub

    ''' <summary>
    ''' The prompt comes only by chance, so a child that shows the connected window instead is
    ''' killed and restarted, up to 40 times.
    ''' </summary>
    <Fact>
    Public Sub SecondWrongKeyEndsTheProgram()
        NewFolder("SecondWrongKey")
        Start().Close()
        File.WriteAllText(Data & "Website.inf", Home)
        Dim program As Process = Nothing
        For i = 1 To 40
            program = Child()
            Dim window = Xdotool("search --sync --name ""^" & RegistrationTitle & "$|^Connected! to the Internet$""")
            If Xdotool("getwindowname " & window).StartsWith(RegistrationTitle) Then Exit For
            program.Kill()
            program.WaitForExit()
        Next
        ' The first click on Enter with a wrong key shows "Not your Product Key" while the program
        ' keeps running.
        Dim enter = Xdotool("search --onlyvisible --name ^Enter$")
        Xdotool("mousemove --window " & enter & " 5 5 click 1")
        Xdotool("search --sync --onlyvisible --name ""^Not your Product Key$""")
        Assert.False(program.HasExited)
        ' The second wrong try must end the child within 10 s.
        Xdotool("mousemove --window " & enter & " 5 5 click 1")
        Assert.True(program.WaitForExit(10000))
    End Sub

End Class
