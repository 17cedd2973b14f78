Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports SecuriSend

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: AssemblyFixture(GetType(StandIn))>

''' <summary>Runs the stand-in server of stubs/MessagingServer for the tests, with the key that the
''' program carries, trusts its certificate, and puts a recording xdg-open first on PATH to catch the
''' links the program opens.</summary>
Public Class StandIn
    Implements IDisposable

    Public Shared ReadOnly Opened As String = Path.Combine(Path.GetTempPath(), "securisend-tests", "opened")
    Shared ReadOnly Program As String = GetType(StandIn).Assembly.GetCustomAttributes(Of AssemblyMetadataAttribute)().Single(Function(a) a.Key = "StandInServer").Value
    Shared Server As Process

    Public Sub New()
        Dim folder As String = Path.GetDirectoryName(Opened)
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & Opened & """" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x """ & Path.Combine(folder, "xdg-open") & """") With {.UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Start()
        'Mono reads its trust store from XDG_CONFIG_HOME: the tests keep it where README's start does.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.GetFullPath(Path.Combine(Path.GetDirectoryName(Program), "..", "..", "trust")))
        Process.Start(New ProcessStartInfo("cert-sync", "--quiet --user """ & Path.Combine(Path.GetDirectoryName(Program), "standin.crt") & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Public Shared Sub Start(ParamArray settings As String())
        Dim arguments As String = String.Join(" ", {"""" & Program & """", "--Key=" & privKey, "--Logging:LogLevel:Default=Warning"}.Concat(settings))
        StandIn.Server = Process.Start(New ProcessStartInfo("dotnet", arguments) With {.UseShellExecute = False})
        For tries As Integer = 1 To 200
            Try
                Using client As New TcpClient("127.0.0.1", 443)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("The stand-in server did not start")
    End Sub

    Public Shared Sub [Stop]()
        Server.Kill()
        Server.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub
End Class

''' <summary>Runs a test's steps on a thread of their own, the program's UI thread with its own
''' My.Forms, and answers each message box the program shows, noting it in Said as "title: text".</summary>
Friend Module Harness
    Public ReadOnly Said As New List(Of String)

    Public ReadOnly Property Forms As SecuriSend.My.MyProject.MyForms
        Get
            Return SecuriSend.My.MyProject.Forms
        End Get
    End Property

    Sub OnProgramThread(steps As Action)
        Dim failure As Exception = Nothing
        Dim program As New Thread(Sub()
                                      Dim answer As New System.Windows.Forms.Timer With {.Interval = 100}
                                      AddHandler answer.Tick, AddressOf AnswerMessageBoxes
                                      answer.Start()
                                      Try
                                          steps()
                                      Catch ex As Exception
                                          failure = ex
                                      End Try
                                      answer.Dispose()
                                      For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          window.Dispose()
                                      Next
                                  End Sub) With {.IsBackground = True}
        program.SetApartmentState(ApartmentState.STA)
        Said.Clear()
        File.Delete(StandIn.Opened)
        program.Start()
        If Not program.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The program's thread did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    'Mono's message box is a form of its own that keeps its text in msgbox_text.
    Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Said.Add(box.Text & ": " & box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
            box.Close()
        Next
    End Sub

    Function NewName() As String
        Return "user" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>Enters the name and its password in the login window and clicks Register (or Login), as a
    ''' user does, then closes the download window.</summary>
    Function SignIn(name As String, Optional register As Boolean = True) As MainForm
        Dim login As starting = Forms.starting
        login.Show()
        login.USERNAME.Text = name
        login.PASSWORD.Text = "secret"
        If register Then login.Button2.PerformClick() Else login.Button1.PerformClick()
        Forms.dlmessages.CLOSEBUTTON.PerformClick()
        Return Forms.MainForm
    End Function

    Function Inbox(name As String) As String()
        Return File.ReadAllText(Path.Combine(Application.StartupPath, name, "inbox")).Split(";"c)
    End Function

    Function Ask(action As String, name As String) As String
        Return sendHttpRequest(LoginServer & "?privKey=" & privKey & "&action=" & action & "&username=" & name & "&password=secret")
    End Function

    Function LinkOpened() As String
        For tries As Integer = 1 To 50
            If File.Exists(StandIn.Opened) Then Return File.ReadAllText(StandIn.Opened).Trim()
            Thread.Sleep(100)
        Next
        Return Nothing
    End Function
End Module
