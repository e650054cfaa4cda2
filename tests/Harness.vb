Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs Form1 as the program joins it, in the test process that stubs/start.sh started with the
''' stand-ins (http_proxy, the browser entries on PATH), each test in a working folder of its own.
''' </summary>
Module Harness
    Public Const Site As String = "http://software.example/Internet_Connector/"
    Public Const Home As String = "http://home.example/index.htm"
    Public Const RegistrationTitle As String = "Velritix InternetConnector Registration"
    Public ReadOnly Web As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/web/http:"))
    Public ReadOnly ProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
    Public ReadOnly Data As String = "C:\Documents and Settings\" & Environment.UserName & "\Application Data\Internet Connector\"
    Public ReadOnly StartupCopy As String = "C:\Documents and Settings\" & Environment.UserName & "\Start Menu\Programs\Startup\Internet Connector 1.0.exe"
    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Closes what earlier tests left open and makes a fresh working folder current.</summary>
    Sub NewFolder(name As String)
        For Each form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
        Dim folder = Path.Combine(Path.GetTempPath(), "internet-connector-tests", name)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
    End Sub

    ''' <summary>A control, timer or field of the form by its name in Form1.</summary>
    Function Member(target As Object, name As String) As Object
        Dim prop = target.GetType().GetProperty(name, Flags)
        If prop IsNot Nothing Then Return prop.GetValue(target)
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    ''' <summary>Raises a timer's tick, or a link's click, through the form's own Handles.</summary>
    Sub Raise(form As Object, name As String)
        Dim source = Member(form, name)
        If TypeOf source Is LinkLabel Then
            source.GetType().GetMethod("OnLinkClicked", Flags).Invoke(source, {New LinkLabelLinkClickedEventArgs(source.Links(0))})
        Else
            source.GetType().GetMethod("OnTick", Flags).Invoke(source, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Starts the program's form as the program does: Show runs Form1_Load.</summary>
    Function Start() As Internet_Connector.Form1
        File.Delete("browser.log")
        Dim form As New Internet_Connector.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' A later start, after a first start with website saved: starts again until wanted holds, as
    ''' the registration prompt (1 in 5) and the donation page (1 in 31) come by chance.
    ''' </summary>
    Function LaterStart(wanted As Func(Of Form, Boolean), Optional website As String = Home) As Form
        Start().Close()
        File.WriteAllText(Data & "Website.inf", website)
        For i = 1 To 400
            Dim form = Start()
            If wanted(form) Then Return form
            form.Close()
        Next
        Throw New Exception("The wanted later start did not come.")
    End Function

    Function NotPrompted(form As Form) As Boolean
        Return form.Text <> RegistrationTitle
    End Function

    ''' <summary>Runs the thread's messages, as the program's message loop does, until done holds.</summary>
    Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 5)
        Dim deadline = Date.Now.AddSeconds(seconds)
        While Not done() And Date.Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The URLs that the browser stand-in was asked to open, after waiting for url.</summary>
    Function WaitLog(url As String) As String()
        Dim lines As String() = {}
        For i = 1 To 50
            If File.Exists("browser.log") Then lines = File.ReadAllLines("browser.log")
            If lines.Contains(url) Then Exit For
            Thread.Sleep(100)
        Next
        Return lines
    End Function

    ''' <summary>The text of the notice (FormError) that is open.</summary>
    Function Notice() As String
        Return Application.OpenForms("FormError").Controls("LabelError").Text
    End Function

    ''' <summary>Runs action with the check host's page gone (no Internet connection).</summary>
    Sub Offline(action As Action)
        Directory.Move(Web & "/www.google.com", Web & "/www.google.com.off")
        Try
            action()
        Finally
            Directory.Move(Web & "/www.google.com.off", Web & "/www.google.com")
        End Try
    End Sub

    ''' <summary>Runs action with an upgrade published (WeekTime8.htm answers 200).</summary>
    Sub Upgrade(action As Action)
        Dim page = Web & "/software.example/Internet_Connector/WeekTime8.htm"
        File.WriteAllText(page, "upgrade")
        Try
            action()
        Finally
            File.Delete(page)
        End Try
    End Sub
End Module
