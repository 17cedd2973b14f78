' Stand-in for the messaging server that the program talks to, which can't be had here.
' It serves /securisend/login.php over HTTPS on 127.0.0.1:443 with a self-signed certificate for
' 127.0.0.1, made at its first start and kept beside it (standin.pfx, and standin.crt for the trust
' store of the program, which checks certificates). It answers every action that the program calls
' from what it keeps in memory: accounts and the messages that wait for them. Start settings:
' --Key=<the key the program carries> and, for the ad service stand-in, --Ad="text|link" (with none,
' checkads answers HIDE).
Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports Microsoft.AspNetCore.Builder
Imports Microsoft.AspNetCore.Hosting
Imports Microsoft.AspNetCore.Http
Imports Microsoft.Extensions.Configuration

Module Program
    ReadOnly Passwords As New Dictionary(Of String, String) From {{"SecuriSend", Guid.NewGuid().ToString()}}
    ReadOnly Waiting As New Dictionary(Of String, List(Of String)) From {{"SecuriSend", New List(Of String)}}
    ReadOnly Lock As New Object
    ' Ids name files on the client: counting on from the clock keeps them unique across restarts.
    Dim LastId As Long = DateTime.UtcNow.Ticks
    Dim Key As String
    Dim Ad As String

    Sub Main(args As String())
        Dim builder = WebApplication.CreateBuilder(args)
        Key = builder.Configuration("Key")
        Ad = builder.Configuration("Ad")
        builder.WebHost.ConfigureKestrel(Sub(options) options.Listen(IPAddress.Loopback, 443, Sub(listen) listen.UseHttps(MakeCertificate())))
        Dim app = builder.Build()
        app.Run(AddressOf Answer)
        app.Run()
    End Sub

    Function MakeCertificate() As X509Certificate2
        Dim kept As String = Path.Combine(AppContext.BaseDirectory, "standin.pfx")
        If File.Exists(kept) Then Return X509CertificateLoader.LoadPkcs12FromFile(kept, Nothing)
        Using rsa As RSA = RSA.Create(2048)
            Dim request As New CertificateRequest("CN=127.0.0.1", rsa, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
            ' Mono matches the address that the program asks for against the DNS names.
            Dim names As New SubjectAlternativeNameBuilder()
            names.AddDnsName("127.0.0.1")
            request.CertificateExtensions.Add(names.Build())
            Dim certificate As X509Certificate2 = request.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(10))
            File.WriteAllBytes(kept, certificate.Export(X509ContentType.Pkcs12))
            File.WriteAllText(Path.ChangeExtension(kept, ".crt"), certificate.ExportCertificatePem())
            Return certificate
        End Using
    End Function

    Function Answer(context As HttpContext) As Task
        If context.Request.Path.Value <> "/securisend/login.php" Then
            context.Response.StatusCode = 404
            Return Task.CompletedTask
        End If
        Dim query = context.Request.Query
        SyncLock Lock
            Return context.Response.WriteAsync(Reply(query("action"), query("privKey"), query("username"), query))
        End SyncLock
    End Function

    Function Reply(action As String, privKey As String, username As String, query As IQueryCollection) As String
        If privKey <> Key Then Return "KeyWrong"
        Select Case action
            Case "register"
                If Passwords.ContainsKey(username) Then Return "alreadyreg"
                Passwords(username) = query("password")
                Waiting(username) = New List(Of String)
                Return "registered"
            Case "checklogin"
                Dim password As String = Nothing
                If Passwords.TryGetValue(username, password) AndAlso password = query("password") Then Return "logingood"
                Return "badlogin"
            Case "sendmessage"
                Dim box As List(Of String) = Nothing
                If Not Waiting.TryGetValue(query("touser"), box) Then Return "nouser"
                LastId = Math.Max(LastId + 1, DateTime.UtcNow.Ticks)
                box.Add(String.Join(";", LastId, query("fromuser"), query("subject"), query("message")))
                Return "sent"
            Case "messagelistnumber"
                Return If(Waiting.ContainsKey(username), Waiting(username).Count, 0).ToString()
            Case "messagelist"
                Dim box As List(Of String) = Nothing
                If Not Waiting.TryGetValue(username, box) Then Return ""
                Dim list As String = String.Join("|", box)
                box.Clear()
                Return list
            Case "checkads"
                Return If(String.IsNullOrEmpty(Ad), "HIDE", "SHOW")
            Case "getad"
                Return Ad
            Case "checkupdate"
                Return "uptodate"
        End Select
        Return "unknownaction"
    End Function
End Module
