Imports System.Reflection

''' <summary>Jobs 5 to 8: the website to connect to and the connection check.</summary>
Public Class ConnectionTests

    ''' <summary>
    ''' ButtonChange must make the address outlive the form: the second Start builds a new Form1, so
    ''' its text box can show Home only if the change was saved where a start reads it back.
    ''' </summary>
    <Fact>
    Public Sub ChangeSavesTheWebsiteForTheNextStart()
        NewFolder("Change")
        Dim form = Start()
        Member(form, "TextBoxWebsite").Text = Home
        Member(form, "ButtonChange").PerformClick()
        Assert.Equal("Website to connect to changed to " & Home, Notice())
        form.Close()
        form = Start()
        Assert.Equal(Home, Member(form, "TextBoxWebsite").Text)
        form.Close()
    End Sub

    ''' <summary>
    ''' Offline hides the check page for the first tick only, so the title stays "No Internet
    ''' connection" after one good tick and turns to connected on the second.
    ''' </summary>
    <Fact>
    Public Sub AfterAFailedCheckTwoGoodChecksOpenTheWebsiteOnce()
        NewFolder("Reconnect")
        Dim form = Start()
        Member(form, "TextBoxWebsite").Text = Home
        Offline(Sub() Raise(form, "TimerCheck"))
        Assert.Equal("No Internet connection", form.Text)
        Raise(form, "TimerCheck")
        Assert.Equal("No Internet connection", form.Text)
        Raise(form, "TimerCheck")
        Assert.Equal("Connected! to the Internet", form.Text)
        ' A fourth tick, already connected, must not open the website again.
        Raise(form, "TimerCheck")
        ' The pause lets a late browser launch reach the log before counting, so a second opening
        ' is not missed.
        Threading.Thread.Sleep(500)
        ' WaitLog returns as soon as Home appears, so this counts every Home line logged by then.
        Assert.Equal(1, WaitLog(Home).Count(Function(url) url = Home))
        form.Close()
    End Sub

    ''' <summary>
    ''' An unopenable saved address brings up a message box, which has to be closed for the start to
    ''' go on.
    ''' </summary>
    <Fact>
    Public Sub AnAddressThatCannotBeOpenedIsReportedAndReset()
        NewFolder("InvalidAddress")
        Dim message As String = Nothing
        ' The timer is enabled before LaterStart, since the modal box holds up Start until
        ' something closes it; every 100 ms it reads Mono's private msgbox_text and closes the
        ' box.
        Dim closer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler closer.Tick, Sub()
                                    Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                    ' Ticks before the box appears do nothing.
                                    If box Is Nothing Then Return
                                    message = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                                    box.Close()
                                End Sub
        ' LaterStart saves the bad address to Website.inf and restarts until the registration
        ' prompt is absent.
        Dim form = LaterStart(AddressOf NotPrompted, "http://nowhere.example/")
        closer.Dispose()
        Assert.Equal("The website address http://nowhere.example/ is invalid.", message)
        ' After the report the text box holds only the scheme, and the window stays Normal instead
        ' of minimising.
        Assert.Equal("http://", Member(form, "TextBoxWebsite").Text)
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        form.Close()
    End Sub

    ''' <summary>
    ''' One Home opening comes from the start; ButtonSetNotConnected lets two good ticks open it
    ''' again, so the log ends with two.
    ''' </summary>
    <Fact>
    Public Sub SetNotConnectedOpensTheWebsiteAgainAfterTwoGoodChecks()
        NewFolder("SetNotConnected")
        Dim form = LaterStart(AddressOf NotPrompted)
        ' Assert.Single checks that the start opened Home exactly once before the reset.
        Assert.Single(WaitLog(Home).Where(Function(url) url = Home))
        Member(form, "ButtonSetNotConnected").PerformClick()
        Assert.Equal("No Internet connection", form.Text)
        Raise(form, "TimerCheck")
        Raise(form, "TimerCheck")
        Assert.Equal("Connected! to the Internet", form.Text)
        Threading.Thread.Sleep(500)
        Assert.Equal(2, WaitLog(Home).Count(Function(url) url = Home))
        form.Close()
    End Sub

    ''' <summary>
    ''' The two radio buttons disable and re-enable TimerCheck.
    ''' </summary>
    <Fact>
    Public Sub ConnectNoAndYesTurnTheCheckOffAndOn()
        NewFolder("Connect")
        Dim form = Start()
        Member(form, "RadioButtonNo").PerformClick()
        Assert.False(Member(form, "TimerCheck").Enabled)
        Member(form, "RadioButtonYes").PerformClick()
        Assert.True(Member(form, "TimerCheck").Enabled)
        form.Close()
    End Sub

End Class
