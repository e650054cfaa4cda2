''' <summary>Jobs 1 to 4: what a start does, first or later.</summary>
Public Class StartTests

    ''' <summary>
    ''' A first start opens the welcome page, stays Normal with Contribute hidden, and saves the
    ''' program folder to Internet Connector.inf.
    ''' </summary>
    <Fact>
    Public Sub FirstStartWelcomesAndInstalls()
        NewFolder("FirstStart")
        Dim form = Start()
        Assert.Contains(Site & "Welcome.htm", WaitLog(Site & "Welcome.htm"))
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        Assert.False(Member(form, "LinkLabelContribute").Visible)
        Assert.Equal(ProgramFolder, File.ReadAllText(Data & "Internet Connector.inf"))
        ' Copies must exist both in the Startup folder and in the program's own Start Menu folder.
        Assert.True(File.Exists(StartupCopy))
        Assert.True(File.Exists("C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Velritix InternetConnector\Internet Connector 1.0.exe"))
        Assert.True(Member(form, "TimerCheck").Enabled)
        ' 180000 ms is a check every 3 minutes.
        Assert.Equal(180000, Member(form, "TimerCheck").Interval)
        form.Close()
    End Sub

    ''' <summary>
    ''' A later start reads Home back and opens it without the welcome page.
    ''' </summary>
    <Fact>
    Public Sub LaterStartOpensTheSavedWebsiteAndMinimises()
        NewFolder("LaterStart")
        Dim form = LaterStart(AddressOf NotPrompted)
        Assert.Equal(Home, Member(form, "TextBoxWebsite").Text)
        Dim opened = WaitLog(Home)
        Assert.Contains(Home, opened)
        Assert.DoesNotContain(Site & "Welcome.htm", opened)
        Assert.Equal("Connected! to the Internet", form.Text)
        ' Minimising goes through the message loop, so PumpUntil waits up to 5 s for it.
        PumpUntil(Function() form.WindowState = FormWindowState.Minimized)
        Assert.Equal(FormWindowState.Minimized, form.WindowState)
        Assert.True(Member(form, "TimerCheck").Enabled)
        Assert.True(Member(form, "TimerWeekTime").Enabled)
        ' 1500000 ms is 25 minutes between upgrade checks.
        Assert.Equal(1500000, Member(form, "TimerWeekTime").Interval)
        form.Close()
    End Sub

    ''' <summary>
    ''' Only a start that did show the registration prompt is kept.
    ''' </summary>
    <Fact>
    Public Sub RegistrationPromptRefusesAWrongKey()
        NewFolder("Registration")
        Dim form = LaterStart(Function(f) Not NotPrompted(f))
        ' The prompt opens Purchase.htm, hides GroupBox1, shows the key box and stops TimerCheck.
        Assert.Contains(Site & "Purchase.htm", WaitLog(Site & "Purchase.htm"))
        Assert.False(Member(form, "GroupBox1").Visible)
        Assert.True(Member(form, "TextBoxProductKey").Visible)
        Assert.False(Member(form, "TimerCheck").Enabled)
        Member(form, "TextBoxProductKey").Text = "ABCDE-ABCDE-ABCDE-ABCDE-ABCDE"
        Member(form, "ButtonProductKey").PerformClick()
        ' A wrong key brings the notice and leaves Registration.inf unwritten.
        Assert.Equal("Not your Product Key", Notice())
        Assert.False(File.Exists(Data & "Registration.inf"))
        form.Close()
    End Sub

    ''' <summary>
    ''' The donation page comes only on some later starts, so LaterStart's up to 400 tries look for
    ''' one.
    ''' </summary>
    <Fact>
    Public Sub DonationPageOpensOnSomeLaterStarts()
        NewFolder("Donation")
        Dim form = LaterStart(Function(f)
                                  ' Prompted starts are skipped.
                                  If Not NotPrompted(f) Then Return False
                                  ' Waiting for Home first, then 200 ms more, gives a Donate.htm
                                  ' launch after it time to reach the log.
                                  WaitLog(Home)
                                  Threading.Thread.Sleep(200)
                                  Return WaitLog(Home).Contains(Site & "Donate.htm")
                              End Function)
        form.Close()
    End Sub

End Class
