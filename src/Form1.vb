' Watches for an Internet connection and opens a user-chosen website whenever the connection comes
' back, and also handles install, registration and upgrade prompts. Form1_Load runs subLoad, which
' first calls subWeekTime to probe a remote page; an OK answer puts the form into upgrade mode and
' ends loading early. Otherwise subLoad restores the saved website and picks the welcome,
' registration or Check path. It then records the install folder and copies the running executable
' into the Startup and Start Menu folders when it is newer. TimerCheck calls Check every three
' minutes, using LastSuccess and BeforeLastSuccess as a two-step history, while TimerWeekTime
' repeats the upgrade probe and ErrorMessage shows a self-closing notice through TimerError.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Outcomes of the last two Check calls, with "y" meaning connected. Check opens the website
    ''' only when BeforeLastSuccess is "n" and both LastSuccess and the current result are "y".
    ''' </summary>
    Dim LastSuccess As Char = "y"
    Dim BeforeLastSuccess As Char = "n"
    ''' <summary>
    ''' Set by subWeekTime to "y" only when the upgrade page answered 200 OK, which switches the
    ''' form into upgrade mode.
    ''' </summary>
    Dim WeekTime As Char
    ''' <summary>
    ''' Running executable inside the application folder, the source of every copy into the Startup
    ''' and Start Menu folders.
    ''' </summary>
    Dim fileVelritix_InternetConnector As String = _
        My.Application.Info.DirectoryPath & "\" & "Internet Connector 1.0" & _
        ".exe"
    ''' <summary>
    ''' Copy in the per-user Startup folder under the Documents and Settings profile layout; the
    ''' autorun links create and delete this file.
    ''' </summary>
    Dim fileStartup As String = _
        "C:\Documents and Settings" & "\" & Environment.UserName & "\Start Menu\Programs\Startup\Internet Connector 1.0.exe"
    Dim TextBoxNum As Short
    ''' <summary>
    ''' Set to "x" to keep the form on screen; subLoad minimizes only while it is still "y".
    ''' </summary>
    Dim max As Char = "y"
    ''' <summary>
    ''' Count of failed product key entries; it is never reset, so the second wrong key ends the
    ''' program.
    ''' </summary>
    Dim tries As Integer = 0

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        subLoad()
    End Sub

    ''' <summary>
    ''' Runs at load and again after a valid product key, so every step must tolerate repeating:
    ''' CreateSubdirectory leaves an existing folder alone and the StreamWriter overwrites the
    ''' marker file.
    ''' </summary>
    Private Sub subLoad()
        'Dim var variables
        Dim dice, red, green, blue As Integer
        'Dim instances
        Dim ran As New Random
        'Set variables
        dice = 5
        'Set instances
        red = ran.Next(256)
        green = ran.Next(256)
        blue = ran.Next(256)

        ' Next(2) returns 0 or 1, so each message shows about half the time.
        If ran.Next(2) = 1 Then
            'Set LabelContribute Text
            LabelContribute.Text = "To contribute to the maintenance costs of this software:- click"
        Else
            'Set LabelContribute Text
            LabelContribute.Text = "To support the development of this program:- click"
        End If

        ' Next(256) gives 0 to 255 per channel, the full range FromArgb accepts.
        LabelContribute.ForeColor = Color.FromArgb(red, green, blue)
        'Set LabelContribute, LinkLabelContribute Left
        LabelContribute.Left = Int((393 - (LabelContribute.Width + LinkLabelContribute.Width)) / 2) - 4
        ' Each pair is centered in a 393-pixel width, shifted 4 pixels left, with the link placed
        ' right after its label. Example: widths 200 and 60 give Int((393 - 260) / 2) - 4 = 62, so
        ' the link starts at 262.
        LinkLabelContribute.Left = LabelContribute.Left + LabelContribute.Width
        'Set LabelAutoRun, LinkLabelAutoRun Left
        LabelAutoRunNo.Left = Int((393 - (LabelAutoRunNo.Width + LinkLabelAutoRunNo.Width)) / 2) - 4
        LinkLabelAutoRunNo.Left = LabelAutoRunNo.Left + LabelAutoRunNo.Width
        'Set LabelUpgrade, LinkLabelUpgrade Left
        LabelUpgrade.Left = Int((393 - (LabelUpgrade.Width + LinkLabelUpgrade.Width)) / 2) - 4
        LinkLabelUpgrade.Left = LabelUpgrade.Left + LabelUpgrade.Width
        'Set LabelAutoRunYes, LinkLabelAutoRunYes Left
        LabelAutoRunYes.Left = Int((393 - (LabelAutoRunYes.Width + LinkLabelAutoRunYes.Width)) / 2) - 4
        LinkLabelAutoRunYes.Left = LabelAutoRunYes.Left + LabelAutoRunYes.Width
        'Set LinkLabelHomePage Left
        LinkLabelHomePage.Left = Int((393 - LinkLabelHomePage.Width) / 2) - 4
        'Set LabelProductKey, TextBoxProductKey, ButtonProductKey Left
        LabelProductKey.Left = Int((393 - (LabelProductKey.Width + TextBoxProductKey.Width + ButtonProductKey.Width + 4)) / 2) - 4
        ' The 4 added to the width sum matches the 4-pixel gap placed before the button, so the
        ' row stays centered.
        TextBoxProductKey.Left = LabelProductKey.Left + LabelProductKey.Width
        ButtonProductKey.Left = TextBoxProductKey.Left + TextBoxProductKey.Width + 4
        'Set Refresh
        Refresh()
        'Call subWeekTime
        subWeekTime()
        ' Upgrade mode skips everything below, including the file copies and timer setup;
        ' subWeekTime has already disabled both timers.
        If WeekTime = "y" Then
            Exit Sub
        End If
        'If File Exists Then 'Read Website Address'
        If File.Exists("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Website.inf") Then
            ' ReadToEnd takes the whole file as the address; ButtonChange writes it back with no
            ' newline.
            Dim reader As New StreamReader("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Website.inf")
            Dim line As String = reader.ReadToEnd
            'Read the contents of the file'
            reader.Close()
            'Close the StreamReader and the associated file'
            TextBoxWebsite.Text = line
        End If
        'If File Exists Ends'
        'Test if Internet Connector.inf already exists'
        If Not File.Exists("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Internet Connector.inf") Then
            'If Not File Exists Then'
            Process.Start("http://software.example/Internet_Connector/Welcome.htm")
            ' The absence of Internet Connector.inf marks a first run, since subLoad writes that
            ' file whenever it reaches the end.
            max = "x"
            LabelContribute.Visible = False
            LinkLabelContribute.Visible = False
            ' Setting BeforeLastSuccess to "y" stops the first successful Check from opening the
            ' website at once; it opens only after a failed check followed by two successful ones.
            BeforeLastSuccess = "y"
        Else
            'Dim var variables
            Dim InternetBoolean As Char = "y"
            ' The same remote host is probed so the registration prompt appears only when that
            ' host answers.
            Dim sendWebRequest As System.Net.HttpWebRequest
            Dim getWebResponse As System.Net.HttpWebResponse
            'Find if InternetBoolean can be set to n by sendWebRequest
            Try
                sendWebRequest = System.Net.WebRequest.Create("http://software.example/Internet_Connector/calen.htm")
                ' With redirects off, a 3xx reply returns as a non-OK status instead of being
                ' followed, so it counts as no answer.
                sendWebRequest.AllowAutoRedirect = False
                getWebResponse = sendWebRequest.GetResponse()
                If getWebResponse.StatusCode <> Net.HttpStatusCode.OK Then
                    InternetBoolean = "n"
                End If
                getWebResponse.Close()
            Catch ex As Exception
                ' GetResponse throws a WebException for error statuses and network failures, so
                ' those also land here.
                InternetBoolean = "n"
            End Try
            'Test whether to ask for registration
            If ran.Next(dice) = 0 And InternetBoolean = "y" And Not File.Exists("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Registration.inf") Then
                ' Next(dice) returns 0 to 4, a 1 in 5 chance. VB And evaluates every operand, so
                ' the file check runs even when the roll fails. Exit Sub after subReg means a
                ' registration prompt skips the file copies and minimizing.
                subReg()
                Exit Sub
            Else
                ' On later runs Check runs at once, and with the initial fields ("n" before, "y"
                ' last) a working connection opens the website at startup.
                Check()
            End If
        End If
        'DonateAdvisory starts
        If ran.Next(31) = 0 And File.Exists("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Internet Connector.inf") Then
            'Dim Variables
            Dim sendWebRequest As System.Net.HttpWebRequest
            ' A 1 in 31 roll, only on non-first runs, asks the host whether to show the donation
            ' page.
            Dim getWebResponse As System.Net.HttpWebResponse
            'Find whether DonateAdvisory is needed
            Try
                sendWebRequest = System.Net.WebRequest.Create("http://software.example/Internet_Connector/Donate.htm")
                sendWebRequest.AllowAutoRedirect = False
                getWebResponse = sendWebRequest.GetResponse()
                ' The page is opened only on a 200 OK reply; any failure is silently ignored.
                If getWebResponse.StatusCode = Net.HttpStatusCode.OK Then
                    Process.Start("http://software.example/Internet_Connector/Donate.htm")
                End If
                getWebResponse.Close()
            Catch ex As Exception
            End Try
        End If
        'DonateAdvisory ends
        'Create SubDirectory
        Dim diTop As DirectoryInfo = New DirectoryInfo("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data")
        ' The marker file stores the install folder and doubles as the first-run flag tested
        ' above.
        diTop.CreateSubdirectory("Internet Connector")
        'Create StreamWriter
        Dim scwriter As New StreamWriter("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Internet Connector.inf")
        'Write on to file
        scwriter.Write(My.Application.Info.DirectoryPath)
        'Close StreamWriter
        scwriter.Close()
        'Instance FileSystemInfo files
        Dim FileGetDateTime As System.IO.FileInfo = _
            My.Computer.FileSystem.GetFileInfo(fileVelritix_InternetConnector)
        ' A missing target reports the earliest possible file time, so the comparison also copies
        ' when no copy exists yet, and an existing copy is replaced only by a newer executable.
        Dim FileSetDateTime As System.IO.FileInfo = _
            My.Computer.FileSystem.GetFileInfo(fileStartup)
        'Test and compare last write time
        If FileGetDateTime.LastWriteTime > FileSetDateTime.LastWriteTime Then
            'Replace fileStartup content with file Internet Connector
            File.Copy(fileVelritix_InternetConnector, fileStartup, True)
        End If
        'Create SubDirectory
        Dim diTop1 As DirectoryInfo = New DirectoryInfo("C:\Documents and Settings" & "\" & Environment.UserName & "\Start Menu\Programs")
        ' The same newer-than check, applied to a second copy kept in a Start Menu subfolder.
        diTop1.CreateSubdirectory("Velritix InternetConnector")
        'Dim Variables
        Dim FileGetDateTime2 As System.IO.FileInfo
        Dim FileSetDateTime2 As System.IO.FileInfo
        Dim fileStartup2 As String = _
            "C:\Documents and Settings" & "\" & Environment.UserName & "\Start Menu\Programs\Velritix InternetConnector\Internet Connector 1.0.exe"
        'Instance FileSystemInfo files
        FileGetDateTime2 = _
            My.Computer.FileSystem.GetFileInfo(fileVelritix_InternetConnector)
        FileSetDateTime2 = _
            My.Computer.FileSystem.GetFileInfo(fileStartup2)
        'Test and Compare last write time
        If FileGetDateTime2.LastWriteTime > FileSetDateTime2.LastWriteTime Then
            'Replace fileStartup content with file Internet Connector
            File.Copy(fileVelritix_InternetConnector, fileStartup2, True)
        End If
        'Minimise form
        If WeekTime <> "y" Then
            ' The form stays visible on first run and after registration, where max was set to
            ' "x"; otherwise it starts minimized. 1500000 ms gives 25 minutes between upgrade
            ' probes.
            If max <> "x" Then
                Me.WindowState = FormWindowState.Minimized
            End If
            'Set TimerWeekTime.Interval
            TimerWeekTime.Interval = 1500000
            'Set TimerWeekTime.Enabled
            TimerWeekTime.Enabled = True
        End If
        'Set TimerCheck.Interval
        TimerCheck.Interval = 180000
        ' 180000 ms is 3 minutes. Checking RadioButtonYes raises CheckedChanged when the value
        ' changes, and that handler enables TimerCheck.
        RadioButtonYes.Checked = True
    End Sub

    Private Sub TimerCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheck.Tick
        Call Check()
    End Sub

    ''' <summary>
    ''' Tests the connection with one request to a public search site, updates the title, then
    ''' shifts the current result into the two-field history.
    ''' </summary>
    Private Sub Check()
        'Dim variables
        Dim InternetBoolean As Char = "y"
        Dim Response As System.Net.HttpWebResponse
        Dim Request As System.Net.HttpWebRequest
        Try
            Request = System.Net.WebRequest.Create("http://www.google.com/")
            ' Redirects are followed here, so only the final reply's status matters.
            Request.AllowAutoRedirect = True
            Response = Request.GetResponse()
            If Response.StatusCode <> Net.HttpStatusCode.OK Then
                InternetBoolean = "n"
                Text = Response.StatusCode
                Refresh()
                Response.Close()
                ' Jumps to the label just after End Try; the response has already been closed on
                ' this path.
                GoTo NoInternet
            End If
            Response.Close()
        Catch ex As Exception
            'No Internet Connection
            InternetBoolean = "n"
            Text = "No Internet connection"
            Refresh()
        End Try
NoInternet:
        ' Opens the site only on the pattern failure, success, success. Trace: after a failure the
        ' fields are ("y","n"); the next success leaves them ("n","y"); the success after that
        ' meets this test and opens the site.
        If BeforeLastSuccess = "n" And LastSuccess = "y" And InternetBoolean = "y" Then
            Try
                ' Process.Start passes the address to the shell, which opens it with its default
                ' handler.
                Process.Start(TextBoxWebsite.Text)
                Text = "Connected! to the Internet"
                Refresh()
            Catch ex As Exception
                ' After a failed launch the shift below leaves the fields as ("n","y"), so the
                ' next successful check tries again with whatever address is then in the box.
                LastSuccess = "n"
                WindowState = FormWindowState.Normal
                max = "x"
                MessageBox.Show("The website address " & TextBoxWebsite.Text & " is invalid.", "Error")
                TextBoxWebsite.Text = "http://"
            End Try
        End If
        BeforeLastSuccess = LastSuccess
        LastSuccess = InternetBoolean
    End Sub

    ''' <summary>
    ''' Marks the connection as lost without waiting for a failed check, so the website opens after
    ''' two more successful checks, about six minutes at the default interval.
    ''' </summary>
    Private Sub ButtonSetNotConnected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetNotConnected.Click
        'Set LastSuccess
        LastSuccess = "n"
        'Set this.Text
        Text = "No Internet connection"
        'Set Refresh
        Refresh()
    End Sub

    Private Sub RadioButtonYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonYes.CheckedChanged
        'Set TimerCheck.Enabled
        TimerCheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Turning polling off leaves the success history as it is.
    ''' </summary>
    Private Sub RadioButtonNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNo.CheckedChanged
        'Set TimerCheck.Enabled
        TimerCheck.Enabled = False
    End Sub

    ''' <summary>
    ''' End terminates the process at once, without closing the form normally.
    ''' </summary>
    Private Sub LinkLabelUpgrade_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelUpgrade.LinkClicked
        'Start WebPage
        Process.Start("http://software.example/Internet_Connector/upgrade.htm")
        'End All
        End
    End Sub

    ''' <summary>
    ''' Removes only the Startup copy; subLoad copies it back on the next launch because the target
    ''' no longer exists.
    ''' </summary>
    Private Sub LinkLabelAutoRunNo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelAutoRunNo.LinkClicked
        'Delete the program copy from the Startup folder
        File.Delete(fileStartup)
        'Set TextBoxNum
        TextBoxNum = 0
        'Call ErrorMessage
        ErrorMessage("", "Program has been stopped from automatically running at Login.")
        'Set LabelAutoRunNo, LinkLabelAutoRunNo Visible
        LabelAutoRunNo.Visible = False
        LinkLabelAutoRunNo.Visible = False
        'Set LabelAutoRunYes, LinkLabelAutoRunYes Visible
        LabelAutoRunYes.Visible = True
        LinkLabelAutoRunYes.Visible = True
    End Sub

    ''' <summary>
    ''' Rechecks the upgrade page, so this click can switch the form into upgrade mode.
    ''' </summary>
    Private Sub LinkLabelContribute_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelContribute.LinkClicked
        'Start WebPage
        Process.Start("http://software.example/Internet_Connector/Contribute.htm")
        'Call subWeekTime
        subWeekTime()
    End Sub

    ''' <summary>
    ''' In upgrade mode both timers stop and GroupBox1 is hidden, so connection polling ends until
    ''' the program restarts.
    ''' </summary>
    Private Sub subWeekTime()
        ' Starts from "y" and falls back to "n" on any failure or non-OK reply, so only a 200 OK
        ' keeps upgrade mode.
        WeekTime = "y"
        Dim sendWebRequest As System.Net.HttpWebRequest
        Dim getWebResponse As System.Net.HttpWebResponse
        'Find if WeekTime can be set to n by sendWebRequest
        Try
            sendWebRequest = System.Net.WebRequest.Create("http://software.example/Internet_Connector/WeekTime8.htm")
            sendWebRequest.AllowAutoRedirect = False
            getWebResponse = sendWebRequest.GetResponse()
            If getWebResponse.StatusCode <> Net.HttpStatusCode.OK Then
                WeekTime = "n"
            End If
            getWebResponse.Close()
        Catch ex As Exception
            WeekTime = "n"
        End Try
        If WeekTime = "y" Then
            'Check for update
            Text = "Velritix InternetConnector upgrade available"
            LabelUpgrade.Visible = True
            LinkLabelUpgrade.Visible = True
            GroupBox1.Visible = False
            TimerCheck.Enabled = False
            TimerWeekTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' subWeekTime disables TimerWeekTime when it finds an upgrade, so the chime plays once per
    ''' detection.
    ''' </summary>
    Private Sub TimerWeekTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWeekTime.Tick
        'Call subWeekTime
        subWeekTime()
        If WeekTime = "y" Then
            'Play Chimes
            Try
                ' A missing sound file or any audio error is ignored.
                My.Computer.Audio.Play("C:\i386\chimes.wav", AudioPlayMode.Background)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the Startup copy unconditionally, unlike the newer-than check in subLoad.
    ''' </summary>
    Private Sub LinkLabelAutoRunYes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelAutoRunYes.LinkClicked
        'Replace fileStartup content with file Internet Connector
        File.Copy(fileVelritix_InternetConnector, fileStartup, True)
        'Set TextBoxNum
        TextBoxNum = 0
        'Call ErrorMessage
        ErrorMessage("", "Program will now automatically run at Login.")
        'Set LabelAutoRunNo, LinkLabelAutoRunNo Visible
        LabelAutoRunNo.Visible = True
        LinkLabelAutoRunNo.Visible = True
        'Set LabelAutoRunYes, LinkLabelAutoRunYes Visible
        LabelAutoRunYes.Visible = False
        LinkLabelAutoRunYes.Visible = False
    End Sub

    ''' <summary>
    ''' FormError is the default form instance, and the notice stays open for 128 ms per character
    ''' of title and text. Example: "Error" plus "Not your Product Key" is 25 characters, giving
    ''' 3200 ms. Both strings empty would make the interval 0, which Timer rejects.
    ''' </summary>
    Private Sub ErrorMessage(ByVal Title As String, ByVal ErrorText As String)
        'Set FormError.Text and FormError.LabelError.Text
        FormError.Text = Title
        FormError.LabelError.Text = ErrorText
        'Show FormError
        FormError.Show()
        'Set TimerError.Interval
        TimerError.Interval = (Len(Title) + Len(ErrorText)) * 128
        'Set TimerError.Enabled
        TimerError.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs once per notice because it disables its own timer first.
    ''' </summary>
    Private Sub TimerError_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerError.Tick
        'Set TimerError.Enabled
        TimerError.Enabled = False
        'Close FormError
        FormError.Close()
    End Sub

    Private Sub LinkLabelHomePage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHomePage.LinkClicked
        'Start WebPage
        Process.Start("http://software.example/Internet_Connector/Internet_Connector.htm")
    End Sub

    ''' <summary>
    ''' Blocks normal use until a key is entered: polling stops and only the key controls are shown.
    ''' The autorun-off link is hidden when no Startup copy exists.
    ''' </summary>
    Private Sub subReg()
        'Start WebPage
        Process.Start("http://software.example/Internet_Connector/Purchase.htm")
        'Set this.Text, GroupBox1.Visible, TimerCheck.Enabled, LabelContribute.Visible, LinkLabelContribute.Visible
        Text = "Velritix InternetConnector Registration"
        GroupBox1.Visible = False
        TimerCheck.Enabled = False
        LabelContribute.Visible = False
        LinkLabelContribute.Visible = False
        'Test if File Exists LabelAutoRunNo.Visible = False, LinkLabelAutoRunNo.Visible = False
        If Not File.Exists(fileStartup) Then
            LabelAutoRunNo.Visible = False
            LinkLabelAutoRunNo.Visible = False
        End If
        'Set LabelProductKey.Visible, TextBoxProductKey.Visible, ButtonProductKey.Visible
        LabelProductKey.Visible = True
        TextBoxProductKey.Visible = True
        ButtonProductKey.Visible = True
    End Sub

    ''' <summary>
    ''' The key must match one fixed string exactly, including case.
    ''' </summary>
    Private Sub ButtonProductKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProductKey.Click
        'Dim variables
        Dim RegBoolean As Char
        'Set RegBoolean
        If TextBoxProductKey.Text = "XXXXX-XXXXX-XXXXX-XXXXX-XXXXX" Then
            RegBoolean = "y"
        Else
            RegBoolean = "n"
        End If
        'Registration based on RegBoolean
        If RegBoolean = "y" Then
            'Create SubDirectory
            Dim diTop As DirectoryInfo = New DirectoryInfo("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data")
            ' Registration.inf makes subLoad skip the registration prompt from now on.
            diTop.CreateSubdirectory("Internet Connector")
            'Create StreamWriter
            Dim scwriter As New StreamWriter("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Registration.inf")
            'Write on to file
            scwriter.Write("Product Registered")
            'Close StreamWriter
            scwriter.Close()
            'Set GroupBox1.Visible, TimerCheck.Enabled
            GroupBox1.Visible = True
            ' Polling resumes here, and max is set to "x" below so the rerun of subLoad does not
            ' minimize the form.
            TimerCheck.Enabled = True
            'Set LabelProductKey.Visible, TextBoxProductKey.Visible, ButtonProductKey.Visible
            LabelProductKey.Visible = False
            TextBoxProductKey.Visible = False
            ButtonProductKey.Visible = False
            'Set max
            max = "x"
            'Start WebPage
            Process.Start("http://software.example/Internet_Connector/Registration.htm")
            'Call subLoad
            subLoad()
        Else
            'Not Registered
            'Set TextBoxNum
            TextBoxNum = 0
            'Call ErrorMessage
            ErrorMessage("Error", "Not your Product Key")
            ' The second wrong key ends the program, since tries is never reset.
            tries = tries + 1
            If tries = 2 Then
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes into the Internet Connector folder, which must already exist; subLoad and a
    ''' successful key entry create it. The file is overwritten and read back on the next launch.
    ''' </summary>
    Private Sub ButtonChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChange.Click
        'Create StreamWriter
        Dim scwriter As New StreamWriter("C:\Documents and Settings" & "\" & Environment.UserName & "\Application Data\Internet Connector\Website.inf")
        'Write on to file
        scwriter.Write(TextBoxWebsite.Text)
        'Close StreamWriter
        scwriter.Close()
        'Call ErrorMessage
        ErrorMessage("Change", "Website to connect to changed to " & TextBoxWebsite.Text)
    End Sub

End Class
