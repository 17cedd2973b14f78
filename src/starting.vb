''' <summary>
''' Handles the sign-in window: Button1 logs an existing account in, Button2 registers a new one,
''' and Button3 closes the form. Login and registration both send getip.privKey and the escaped
''' username and password to getip.LoginServer through getip.sendHttpRequest, then branch on the
''' exact reply string. On success, the per-user folder under getip.dataFiles with an empty inbox
''' file is ensured and notices go out through getip.sendMessage. The credentials are then copied
''' into MainForm, MainForm and dlmessages are shown, and this form closes.
''' </summary>
Public Class starting

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If USERNAME.Text = "" Then MsgBox("Please enter a username") : Exit Sub
        If PASSWORD.Text = "" Then MsgBox("Please enter a password") : Exit Sub
        Panel1.Visible = True
        STATUS.Text = "Attempting login..."
        ' Uri.EscapeDataString stops characters such as & or = in the name or password from
        ' splitting the query. For example, a username "a&b" is sent as "a%26b".
        Dim attemptLogin As String = getip.sendHttpRequest(getip.LoginServer & "?action=checklogin&privKey=" & getip.privKey & "&username=" & Uri.EscapeDataString(USERNAME.Text) & "&password=" & Uri.EscapeDataString(PASSWORD.Text))
        ' Hides the progress panel for every reply other than "logingood". A reply that matches
        ' none of the branches below simply returns the form to input with no message.
        If attemptLogin <> "logingood" Then
            Panel1.Visible = False
        End If
        If attemptLogin = "logingood" Then
            STATUS.Text = "Login Successful"
            ' A missing inbox file is taken as the first login on this machine, so the two notices
            ' are sent and the folder and empty inbox are created. Once the inbox exists, later
            ' logins skip this block.
            If IO.File.Exists(getip.dataFiles & USERNAME.Text & "\inbox") = False Then
                getip.sendMessage("SecuriSend", USERNAME.Text, "Your account has been logged in on another device", "Hi " & USERNAME.Text & Environment.NewLine & Environment.NewLine & "Your account has just been used to log in on a new device." & Environment.NewLine & Environment.NewLine & "If you did not do this, or know someone was doing this please login on our website (www.messaging-site.example/login) and change your password." & Environment.NewLine & Environment.NewLine & "Thanks, SecuriSend.")
                getip.sendMessage("SecuriSend", USERNAME.Text, "All Setup!", "Congrats! Your account has now been setup on this device." & Environment.NewLine & Environment.NewLine & "Remember: messages aren't synced automatically between devices so we recommend you only login to one device and keep the program on a USB stick so you can access it on any computer")
                IO.Directory.CreateDirectory(getip.dataFiles & USERNAME.Text)
                ' Dispose closes the stream that File.Create returns, leaving a zero-length file
                ' with no open handle.
                IO.File.Create(getip.dataFiles & USERNAME.Text & "\inbox").Dispose()
            End If
            ' The signed-in user's credentials are copied into MainForm's fields before it is
            ' shown.
            MainForm.CURRUSER.Text = USERNAME.Text
            MainForm.CURRPASS.Text = PASSWORD.Text
            MainForm.Show()
            dlmessages.Show()
            Me.Close()
        End If
        If attemptLogin = "badlogin" Then
            STATUS.Text = "Login Unsuccessful"
            Panel1.Visible = False
            MsgBox("The username and password were incorrect. Please try again", MsgBoxStyle.Critical, "Login Unsuccessful")
        End If
        ' The panel was already hidden by the earlier check, so only the status text and message
        ' change here.
        If attemptLogin = "KeyWrong" Then
            STATUS.Text = "Inconsistency"
            MsgBox("This software is out of date. Please update this software", MsgBoxStyle.Critical, "Software out of date")
        End If
    End Sub

    Private Sub starting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' And evaluates both sides, so the help text appears only when both boxes are empty. If
        ' just one is empty, the checks below report which field is missing.
        If USERNAME.Text = "" And PASSWORD.Text = "" Then MsgBox("It's easy to register for SecuriSend. All we need is a username and password. Please enter them in the box on this page and click register. Please note your saved contacts, plus your sent and receieved messages aren't synced between devices", MsgBoxStyle.Information, "Registration") : Exit Sub
        If USERNAME.Text = "" Then MsgBox("Please enter a username") : Exit Sub
        If PASSWORD.Text = "" Then MsgBox("Please enter a password") : Exit Sub
        Panel1.Visible = True
        STATUS.Text = "Registering"
        Dim registering As String = getip.sendHttpRequest(getip.LoginServer & "?action=register&privKey=" & getip.privKey & "&username=" & Uri.EscapeDataString(USERNAME.Text) & "&password=" & Uri.EscapeDataString(PASSWORD.Text))
        If registering = "registered" Then
            STATUS.Text = "Registration Complete"
            ' Registration creates the folder and empty inbox directly. A later login on this
            ' machine therefore finds the inbox and skips the first-device notices.
            IO.Directory.CreateDirectory(getip.dataFiles & USERNAME.Text)
            IO.File.Create(getip.dataFiles & USERNAME.Text & "\inbox").Dispose()
            MsgBox("Thanks for registering. You will now be logged in", MsgBoxStyle.Information, "Registered")
            MainForm.Show()
            MainForm.CURRUSER.Text = USERNAME.Text
            MainForm.CURRPASS.Text = PASSWORD.Text
            getip.sendMessage("SecuriSend", USERNAME.Text, "Welcome to SecuriSend", "Welcome to SecuriSend! You are now able to send encrypted messages to other users")
            getip.sendMessage("SecuriSend", USERNAME.Text, "How to Use SecuriSend", "You can learn how to use SecuriSend at www.messaging-site.example/howto")
            dlmessages.Show()
            Me.Close()
        ElseIf registering = "alreadyreg" Then
            Panel1.Visible = False
            MsgBox("A user is already registered with that username. Please pick a different one", MsgBoxStyle.Exclamation, "Already Taken")
        Else
            Panel1.Visible = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the form without contacting the server.
        Me.Close()
    End Sub
End Class
