Imports System.IO
Imports SecuriSend

''' <summary>
''' Drives the whole program through My.MyApplication.Main on the test thread, so startup, the
''' switch between windows and the exit path run as they do for a user.
''' </summary>
Public Class StartAndExit
    <Fact>
    Public Sub The_program_opens_the_login_window_and_runs_until_Exit_closes_its_last_window()
        OnProgramThread(Sub()
                            Dim windows As New List(Of String)
                            Dim pictures As Boolean
                            ' Steps are fired from a timer on this thread because Main runs the
                            ' message loop and does not return until the last window closes, so
                            ' each tick sees the forms as the loop left them.
                            Dim user As New System.Windows.Forms.Timer With {.Interval = 300}
                            AddHandler user.Tick, Sub()
                                                      ' Stopping first keeps the timer from ticking again
                                                      ' while a step waits inside a modal message box,
                                                      ' whose own loop would otherwise run the next step
                                                      ' early.
                                                      user.Stop()
                                                      windows.Add(String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name)))
                                                      ' Each tick records the open form names, then takes
                                                      ' the step for how many have been recorded: sign in
                                                      ' on the first, log out on the second, press the
                                                      ' login window's Button3 on the third.
                                                      Select Case windows.Count
                                                          Case 1
                                                              ' Read while the login window is the only one open,
                                                              ' before signing in replaces it.
                                                              pictures = Forms.starting.Icon IsNot Nothing AndAlso Forms.starting.PictureBox1.Image IsNot Nothing
                                                              SignIn(NewName())
                                                          Case 2
                                                              Forms.MainForm.ToolStripButton3.PerformClick()
                                                          Case 3
                                                              Forms.starting.Button3.PerformClick()
                                                      End Select
                                                      ' Only the first two steps restart the timer; after
                                                      ' the third, Main is expected to return.
                                                      If windows.Count < 3 Then user.Start()
                                                  End Sub
                            user.Start()
                            ' Blocks until the program exits, and the timer's steps run inside
                            ' this call.
                            SecuriSend.My.MyApplication.Main(New String() {})
                            user.Dispose()
                            ' The third entry shows that logout hands control back to the login
                            ' window, and reaching this line at all shows that the Exit step ended
                            ' Main.
                            Assert.Equal({"starting", "MainForm", "starting"}, windows)
                            Assert.True(pictures)
                        End Sub)
    End Sub
End Class

Public Class Registering
    <Fact>
    Public Sub Register_makes_the_inbox_and_downloads_the_two_welcome_messages()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(name)
                            ' Register must show exactly one message box, and the download window
                            ' that follows is closed by SignIn without adding any.
                            Assert.Equal({"Registered: Thanks for registering. You will now be logged in"}, Said)
                            Assert.True(main.Visible)
                            Assert.Equal(name, main.CURRUSER.Text)
                            ' The inbox file holds the message ids joined by ';' in the order the
                            ' list shows them, and each list line ends with '|' and its id, which
                            ' also names the message file.
                            Dim ids As String() = Inbox(name)
                            Assert.Equal({"SecuriSend : How to Use SecuriSend |" & ids(0), "SecuriSend : Welcome to SecuriSend |" & ids(1)}, main.INBOXLIST.Items.Cast(Of String)())
                        End Sub)
    End Sub

    <Fact>
    Public Sub Register_answers_empty_fields_and_a_taken_name_and_stays()
        OnProgramThread(Sub()
                            Dim login As starting = Forms.starting
                            login.Show()
                            ' With both fields empty, Register shows its explanation box, not the
                            ' username prompt that a Login click gives.
                            login.Button2.PerformClick()
                            login.PASSWORD.Text = "secret"
                            login.Button2.PerformClick()
                            ' SecuriSend is registered when the server starts, so it is a taken
                            ' name in every run.
                            login.USERNAME.Text = "SecuriSend"
                            login.PASSWORD.Text = ""
                            login.Button2.PerformClick()
                            login.PASSWORD.Text = "secret"
                            login.Button2.PerformClick()
                            ' The server answers KeyWrong to any request whose privKey differs
                            ' from the key it was started with, which is how an outdated copy of
                            ' the program is recreated here.
                            privKey = "AN_OLD_KEY"
                            Try
                                login.Button2.PerformClick()
                            Finally
                                ' Restored in Finally because privKey is shared program state, and
                                ' later tests in this process must still match the server's key.
                                privKey = "YOUR_PRIVATE_KEY"
                            End Try
                            ' Four boxes for five clicks: the click with the different key adds
                            ' none to Said.
                            Assert.Equal(4, Said.Count)
                            Assert.StartsWith("Registration: It's easy to register", Said(0))
                            Assert.EndsWith(": Please enter a username", Said(1))
                            Assert.EndsWith(": Please enter a password", Said(2))
                            Assert.StartsWith("Already Taken: ", Said(3))
                            Assert.True(login.Visible)
                            Assert.False(login.Panel1.Visible)
                        End Sub)
    End Sub
End Class

Public Class LoggingIn
    <Fact>
    Public Sub First_login_on_this_machine_makes_the_inbox_and_downloads_the_two_notices()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            ' Registering through the server alone leaves no inbox folder on this
                            ' machine, so the Login click takes the first-login path.
                            Assert.Equal("registered", Ask("register", name))
                            Dim main As MainForm = SignIn(name, register:=False)
                            ' A successful login shows no message box at all, unlike Register.
                            Assert.Empty(Said)
                            Dim ids As String() = Inbox(name)
                            ' First login lists these two notices, not the two welcome messages
                            ' that Register brings.
                            Assert.Equal({"SecuriSend : All Setup! |" & ids(0), "SecuriSend : Your account has been logged in on another device |" & ids(1)}, main.INBOXLIST.Items.Cast(Of String)())
                        End Sub)
    End Sub

    <Fact>
    Public Sub Login_refuses_empty_fields_a_wrong_password_an_old_key_and_a_server_it_cannot_trust()
        OnProgramThread(Sub()
                            Dim login As starting = Forms.starting
                            login.Show()
                            ' An empty username is reported before the password is looked at, so
                            ' this click gives only the username box.
                            login.Button1.PerformClick()
                            login.USERNAME.Text = "SecuriSend"
                            login.Button1.PerformClick()
                            login.PASSWORD.Text = "wrong"
                            ' A wrong password reaches the server, which answers badlogin.
                            login.Button1.PerformClick()
                            privKey = "AN_OLD_KEY"
                            Try
                                login.Button1.PerformClick()
                            Finally
                                privKey = "YOUR_PRIVATE_KEY"
                            End Try
                            Assert.Equal(4, Said.Count)
                            Assert.EndsWith(": Please enter a username", Said(0))
                            Assert.EndsWith(": Please enter a password", Said(1))
                            Assert.StartsWith("Login Unsuccessful: ", Said(2))
                            Assert.StartsWith("Software out of date: ", Said(3))
                            Assert.True(login.Visible)
                            ' The last two logins point LoginServer elsewhere, and Finally puts
                            ' the real address back for the tests that follow.
                            Dim realServer As String = LoginServer
                            Using emptyReplies As New Net.HttpListener()
                                emptyReplies.Prefixes.Add("http://127.0.0.1:8443/")
                                emptyReplies.Start()
                                ' BeginGetContext is called once, so this listener answers a
                                ' single request, closing it with an empty body.
                                emptyReplies.BeginGetContext(Sub(request) emptyReplies.EndGetContext(request).Response.Close(), Nothing)
                                Try
                                    ' With a plain HTTP server that replies with nothing, the
                                    ' login must not go on to show Panel1; any boxes it shows are
                                    ' cleared below.
                                    LoginServer = "http://127.0.0.1:8443/securisend/login.php"
                                    login.Button1.PerformClick()
                                    Assert.False(login.Panel1.Visible)
                                    Said.Clear()
                                    LoginServer = "https://localhost/securisend/login.php"
                                    login.Button1.PerformClick()
                                    Assert.StartsWith("SecuriSend: Can not connect to SecuriSend SSL Server.", Assert.Single(Said))
                                Finally
                                    LoginServer = realServer
                                End Try
                            End Using
                        End Sub)
    End Sub
End Class

Public Class Receiving
    <Fact>
    Public Sub Receive_with_one_waiting_writes_its_file_and_puts_its_id_first()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(name)
                            ' sendMessage is the program's own sender, called here as if by
                            ' another user; the server answers sent only because Register gave
                            ' this user a box.
                            Assert.Equal("sent", sendMessage("friend", name, "Hello", "Just one"))
                            main.ToolStripLabel2.PerformClick()
                            ' AMOUNTDOWNLOAD counts what this download brought: 1 here while the
                            ' inbox holds 3 ids.
                            Assert.Equal("1", Forms.dlmessages.AMOUNTDOWNLOAD.Text)
                            Dim ids As String() = Inbox(name)
                            Assert.Equal(3, ids.Length)
                            ' The message file keeps the sender as written but the subject and
                            ' body in their DoBinary form, with the fields joined by ';'.
                            Assert.Equal("friend;" & DoBinary("Hello") & ";" & DoBinary("Just one"), File.ReadAllText(Path.Combine(Application.StartupPath, name, ids(0))))
                            Forms.dlmessages.CLOSEBUTTON.PerformClick()
                            Assert.Equal("friend : Hello |" & ids(0), main.INBOXLIST.Items(0))
                            ' Emptying the inbox file checks that a download onto an empty inbox
                            ' writes just the new id, with no empty id beside it, and that the
                            ' list is rebuilt from the file.
                            File.WriteAllText(Path.Combine(Application.StartupPath, name, "inbox"), "")
                            sendMessage("friend", name, "Again", "Alone")
                            main.ToolStripLabel2.PerformClick()
                            Forms.dlmessages.CLOSEBUTTON.PerformClick()
                            Assert.Equal("friend : Again |" & Assert.Single(Inbox(name)), Assert.Single(main.INBOXLIST.Items))
                        End Sub)
    End Sub

    <Fact>
    Public Sub Receive_with_several_waiting_lists_them_newest_first()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(name)
                            sendMessage("friend", name, "First", "one")
                            sendMessage("friend", name, "Second", "two")
                            main.ToolStripLabel2.PerformClick()
                            Assert.Equal("2", Forms.dlmessages.AMOUNTDOWNLOAD.Text)
                            Forms.dlmessages.CLOSEBUTTON.PerformClick()
                            ' The server returns waiting messages in the order they were sent, so
                            ' the program must reverse them to put the newest first, above the
                            ' welcome messages; each line is cut at '|' to drop its id, which
                            ' differs every run.
                            Assert.Equal({"friend : Second", "friend : First", "SecuriSend : How to Use SecuriSend", "SecuriSend : Welcome to SecuriSend"},
                                         main.INBOXLIST.Items.Cast(Of String)().Select(Function(line) line.Split("|"c)(0).Trim()))
                            Assert.Equal(4, Inbox(name).Length)
                        End Sub)
    End Sub
End Class

Public Class Reading
    <Fact>
    Public Sub Refresh_Inbox_File_lists_sender_subject_and_id()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(name)
                            main.INBOXLIST.Items.Clear()
                            ' Refresh rebuilds the list from the inbox file alone, since the list
                            ' was just emptied.
                            main.RefreshInboxFileToolStripMenuItem.PerformClick()
                            Assert.Equal("SecuriSend : Welcome to SecuriSend |" & Inbox(name)(1), main.INBOXLIST.Items(1))
                        End Sub)
    End Sub

    <Fact>
    Public Sub Clicking_a_line_shows_the_message_and_Reply()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(NewName())
                            ' Reply stays hidden until a message is shown.
                            Assert.False(main.REPLYBUTTON.Visible)
                            ' Setting SelectedIndex raises the list's selection change, which
                            ' loads the message that line names into the viewer fields.
                            main.INBOXLIST.SelectedIndex = 1
                            Assert.Equal("SecuriSend", main.MSGFROM.Text)
                            Assert.Equal("Welcome to SecuriSend", main.MSGSUBJECT.Text)
                            Assert.Equal("Welcome to SecuriSend! You are now able to send encrypted messages to other users", main.VIEWERBOX.Text)
                            Assert.True(main.REPLYBUTTON.Visible)
                        End Sub)
    End Sub
End Class

Public Class Sending
    <Fact>
    Public Sub SEND_delivers_the_message_and_closes_the_window()
        Dim name As String = NewName()
        Dim friendName As String = NewName()
        OnProgramThread(Sub()
                            ' The recipient must exist on the server, which answers nouser for a
                            ' name it keeps no box for.
                            Ask("register", friendName)
                            Dim main As MainForm = SignIn(name)
                            main.TOOLSTNEW.PerformClick()
                            Dim compose As newtext = Forms.newtext
                            compose.TOID.Text = friendName
                            compose.SUBJECT.Text = "Lunch?"
                            compose.CONTENT.Text = "At noon"
                            ' Cleared so the assertion sees only the boxes shown by SEND, not
                            ' those from signing in.
                            Said.Clear()
                            compose.Button1.PerformClick()
                            Assert.Equal({"Sent: Your message was sent successfully"}, Said)
                            ' A successful send closes the compose window, and IsDisposed confirms
                            ' the close went through.
                            Assert.True(compose.IsDisposed)
                            ' messagelist returns id;from;subject;message for each waiting message
                            ' and empties the box, so this reads what reached the server.
                            Assert.EndsWith(";" & name & ";" & DoBinary("Lunch?") & ";" & DoBinary("At noon"), Ask("messagelist", friendName))
                        End Sub)
    End Sub

    <Fact>
    Public Sub SEND_to_no_account_says_so_and_keeps_the_fields()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(NewName())
                            main.TOOLSTNEW.PerformClick()
                            Dim compose As newtext = Forms.newtext
                            ' A fresh name that was never registered, so the server has no box for
                            ' it.
                            compose.TOID.Text = NewName()
                            compose.CONTENT.Text = "Anyone?"
                            Said.Clear()
                            compose.Button1.PerformClick()
                            Assert.Equal(1, Said.Count)
                            Assert.StartsWith("Error Sending: ", Said(0))
                            ' On failure the window stays open with what was typed, so the address
                            ' can be corrected without losing the text.
                            Assert.True(compose.Visible)
                            Assert.Equal("Anyone?", compose.CONTENT.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Reply_addresses_the_sender_with_RE_and_the_quoted_text()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(NewName())
                            ' The first line is the How to Use message from SecuriSend, which the
                            ' reply is built from.
                            main.INBOXLIST.SelectedIndex = 0
                            main.REPLYBUTTON.PerformClick()
                            Dim compose As newtext = Forms.newtext
                            Assert.True(compose.Visible)
                            Assert.Equal("SecuriSend", compose.TOID.Text)
                            Assert.Equal("RE: How to Use SecuriSend", compose.SUBJECT.Text)
                            Assert.Contains("----- ORIGINAL MESSAGE -----", compose.CONTENT.Text)
                            ' The quoted text follows the separator, so the content ends with the
                            ' message being answered.
                            Assert.EndsWith(main.VIEWERBOX.Text, compose.CONTENT.Text)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Send_Message_to_SecuriSend_reaches_the_service()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(name)
                            main.SendMessageToSecuriSendToolStripMenuItem.PerformClick()
                            Dim compose As newtext = Forms.newtext
                            ' The menu item fills in the address, and sending works here with an
                            ' empty body.
                            Assert.Equal("SecuriSend", compose.TOID.Text)
                            compose.SUBJECT.Text = "Question"
                            compose.Button1.PerformClick()
                            ' The SecuriSend box is shared by every test in this server run and
                            ' only emptied by messagelist, so the check looks for this sender's
                            ' line among any others.
                            Assert.Contains(";" & name & ";" & DoBinary("Question") & ";", Ask("messagelist", "SecuriSend"))
                        End Sub)
    End Sub
End Class

Public Class LoggingOut
    <Fact>
    Public Sub Logout_brings_the_login_window_back_and_the_user_can_log_in_again()
        Dim name As String = NewName()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(name)
                            ' Logout clears the list and the user label, then disposes MainForm.
                            main.ToolStripButton3.PerformClick()
                            Assert.Equal("Logged Out", main.CURRUSER.Text)
                            Assert.Empty(main.INBOXLIST.Items)
                            Assert.True(main.IsDisposed)
                            Dim login As starting = Forms.starting
                            Assert.True(login.Visible)
                            login.USERNAME.Text = name
                            login.PASSWORD.Text = "secret"
                            Said.Clear()
                            login.Button1.PerformClick()
                            ' The inbox folder from the first sign-in is still there, so this is
                            ' not a first login: no notices are added, and with nothing waiting
                            ' the program says so.
                            Assert.Equal({"No Messages: You have no messages waiting to download"}, Said)
                            ' Forms.MainForm hands out a new form here, since My.Forms makes a
                            ' fresh default instance once the old one is disposed.
                            Assert.Equal(name, Forms.MainForm.CURRUSER.Text)
                            ' The two welcome messages come back from the inbox file kept on this
                            ' machine.
                            Assert.Equal(2, Forms.MainForm.INBOXLIST.Items.Count)
                        End Sub)
    End Sub
End Class

Public Class HelpMenu
    <Fact>
    Public Sub Ads_hide_on_HIDE_and_otherwise_show_getad_and_open_only_http_links()
        ' The fixture starts the server with no --Ad, so checkads answers HIDE and the ad label
        ' stays hidden.
        OnProgramThread(Sub() Assert.False(SignIn(NewName()).AD_LABEL.Visible))
        StandIn.Stop()
        ' Restarted with an ad: getad returns the setting as it stands, and the program shows the
        ' part before '|' and keeps the part after it as the link.
        StandIn.Start("--Ad=""Visit the shop|https://shop.example/offer""")
        Try
            OnProgramThread(Sub()
                                Dim main As MainForm = SignIn(NewName())
                                Assert.True(main.AD_LABEL.Visible)
                                Assert.Equal("Visit the shop", main.AD_LABEL.Text)
                                main.AD_LABEL.PerformClick()
                                ' The click runs xdg-open, which the fixture put first on PATH so
                                ' that it records the link in StandIn.Opened.
                                Assert.Equal("https://shop.example/offer", LinkOpened())
                                ' Deleted so the next check cannot see the link recorded by the
                                ' first click.
                                File.Delete(StandIn.Opened)
                                ' TEMP holds the link the label opens; a value that is not an http
                                ' link must not be opened, so LinkOpened waits out its 50 tries of
                                ' 100 ms and returns Nothing.
                                main.TEMP.Text = "/bin/sh"
                                main.AD_LABEL.PerformClick()
                                Assert.Null(LinkOpened())
                            End Sub)
            StandIn.Stop()
            ' An ad with no '|' still shows its text.
            StandIn.Start("--Ad=""Visit the shop""")
            OnProgramThread(Sub() Assert.Equal("Visit the shop", SignIn(NewName()).AD_LABEL.Text))
        Finally
            StandIn.Stop()
            ' Restarting with no settings leaves the server as the fixture made it, with ads
            ' hidden, and leaves StandIn.Server on a live process for the fixture's Dispose.
            StandIn.Start()
        End Try
    End Sub

    <Fact>
    Public Sub Help_Contents_opens_the_help_page()
        OnProgramThread(Sub()
                            SignIn(NewName()).HelpContentsToolStripMenuItem.PerformClick()
                            Assert.Equal("http://messaging.example/help", LinkOpened())
                        End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_the_name_and_version_and_OK_closes_it()
        OnProgramThread(Sub()
                            SignIn(NewName()).AboutSecuriSendToolStripMenuItem.PerformClick()
                            Dim box As about = Forms.about
                            Assert.True(box.Visible)
                            ' NAMELABEL comes from the product name and VERSIONLABEL from the
                            ' version of the assembly that holds the about type.
                            Assert.Equal("SecuriSend", box.NAMELABEL.Text)
                            Assert.Equal("Version " & GetType(about).Assembly.GetName().Version.ToString(), box.VERSIONLABEL.Text)
                            box.Button1.PerformClick()
                            Assert.True(box.IsDisposed)
                        End Sub)
    End Sub

    <Fact>
    Public Sub Check_for_Updates_says_up_to_date_or_out_of_date()
        OnProgramThread(Sub()
                            Dim main As MainForm = SignIn(NewName())
                            Said.Clear()
                            main.CheckForUpdatesToolStripMenuItem.PerformClick()
                            ' With the right key the server answers uptodate; with a different key
                            ' it answers KeyWrong, which the program reports as out of date.
                            privKey = "AN_OLD_KEY"
                            Try
                                main.CheckForUpdatesToolStripMenuItem.PerformClick()
                            Finally
                                privKey = "YOUR_PRIVATE_KEY"
                            End Try
                            Assert.Equal(2, Said.Count)
                            Assert.StartsWith("Up to date: ", Said(0))
                            Assert.StartsWith("Software out of date: ", Said(1))
                        End Sub)
    End Sub
End Class

Public Class MessageEncoding
    <Fact>
    Public Sub DoBinary_writes_only_1_2_3_and_DoUnBinary_reads_the_text_back()
        ' The text holds ';' and '|', which separate fields and messages in the server's replies
        ' and the inbox, '&', '=', '?' and '%', which have meaning in a query string, and a line
        ' break.
        Dim text As String = "Hi;there|a&b=c?" & Environment.NewLine & "RE: 100%"
        ' Pins the exact output for one letter, not only the round trip.
        Assert.Equal("212222213", DoBinary("A"))
        Assert.Matches("^[123]+$", DoBinary(text))
        ' Every one of those characters must come back unchanged through digits alone.
        Assert.Equal(text, DoUnBinary(DoBinary(text)))
    End Sub
End Class
