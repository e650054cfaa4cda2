''' <summary>Jobs 9 to 13: the links of the window and the notices.</summary>
Public Class LinkTests

    ''' <summary>
    ''' Each AutoRun link removes or restores the Startup copy, shows its own notice and swaps which
    ''' of the two links is visible.
    ''' </summary>
    <Fact>
    Public Sub AutoRunStopAndStartRemoveAndRestoreTheStartupCopy()
        NewFolder("AutoRun")
        Dim form = Start()
        ' Raise calls OnLinkClicked with the link's first Link, so the form's own handler runs as
        ' on a real click.
        Raise(form, "LinkLabelAutoRunNo")
        Assert.False(File.Exists(StartupCopy))
        Assert.Equal("Program has been stopped from automatically running at Login.", Notice())
        Assert.False(Member(form, "LinkLabelAutoRunNo").Visible)
        Assert.True(Member(form, "LinkLabelAutoRunYes").Visible)
        Raise(form, "LinkLabelAutoRunYes")
        Assert.True(File.Exists(StartupCopy))
        Assert.Equal("Program will now automatically run at Login.", Notice())
        Assert.True(Member(form, "LinkLabelAutoRunNo").Visible)
        Assert.False(Member(form, "LinkLabelAutoRunYes").Visible)
        form.Close()
    End Sub

    ''' <summary>
    ''' Upgrade publishes WeekTime8.htm only while the tick runs.
    ''' </summary>
    <Fact>
    Public Sub UpgradeFoundByTheTimerShowsTheNoticeAndStopsBothTimers()
        NewFolder("UpgradeTimer")
        Dim form = Start()
        ' Finding the page changes the title, shows LinkLabelUpgrade, hides GroupBox1 and disables
        ' both timers.
        Upgrade(Sub() Raise(form, "TimerWeekTime"))
        Assert.Equal("Velritix InternetConnector upgrade available", form.Text)
        Assert.True(Member(form, "LinkLabelUpgrade").Visible)
        Assert.False(Member(form, "GroupBox1").Visible)
        Assert.False(Member(form, "TimerCheck").Enabled)
        Assert.False(Member(form, "TimerWeekTime").Enabled)
        form.Close()
    End Sub

    ''' <summary>
    ''' The Contribute link is visible only on a later start, and raising it with an upgrade
    ''' published must both log Contribute.htm and switch the title.
    ''' </summary>
    <Fact>
    Public Sub ContributeOpensItsPageAndChecksForAnUpgrade()
        NewFolder("Contribute")
        Dim form = LaterStart(AddressOf NotPrompted)
        Assert.True(Member(form, "LinkLabelContribute").Visible)
        Upgrade(Sub() Raise(form, "LinkLabelContribute"))
        Assert.Contains(Site & "Contribute.htm", WaitLog(Site & "Contribute.htm"))
        Assert.Equal("Velritix InternetConnector upgrade available", form.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub HomePageLinkOpensTheHomePage()
        NewFolder("HomePage")
        Dim form = Start()
        Raise(form, "LinkLabelHomePage")
        Assert.Contains(Site & "Internet_Connector.htm", WaitLog(Site & "Internet_Connector.htm"))
        form.Close()
    End Sub

    <Fact>
    Public Sub NoticeClosesByItselfAfterATimeThatGrowsWithItsText()
        NewFolder("Notice")
        Dim form = Start()
        Member(form, "ButtonChange").PerformClick()
        Dim text = "Website to connect to changed to http://"
        ' The interval is 128 ms per character of "Change" plus the notice text: 6 + 40 = 46
        ' characters, so 5888 ms.
        Assert.Equal(("Change" & text).Length * 128, Member(form, "TimerError").Interval)
        Dim shown = Date.Now
        ' PumpUntil keeps messages flowing so TimerError can tick and close the notice, giving up
        ' after 15 s.
        PumpUntil(Function() Application.OpenForms("FormError") Is Nothing, 15)
        Assert.Null(Application.OpenForms("FormError"))
        ' The 0.9 factor allows for timer slack; a notice gone much sooner would show the interval
        ' was not used.
        Assert.InRange((Date.Now - shown).TotalMilliseconds, 0.9 * CDbl(Member(form, "TimerError").Interval), 15000.0)
        form.Close()
    End Sub

End Class
