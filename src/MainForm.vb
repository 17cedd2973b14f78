Imports System.IO

''' <summary>
''' Shows the current user's inbox, displays a selected message and opens the forms for composing,
''' replying, help and logging out. loadInbox reads the user's "inbox" index file, which lists
''' message file names separated by semicolons, and reads each named file. Each message file holds
''' the sender, the encoded subject and the encoded body, separated by semicolons, and DoUnBinary
''' decodes the subject and body. Each list line ends with "|" and the file name, so the selection
''' handler can reopen the file. On load the form asks LoginServer whether to show an ad and keeps
''' the ad link in TEMP for the ad label's click handler.
''' </summary>
Public Class MainForm

    Sub loadInbox()

        Dim inboxContents As String
        ' Paths are plain concatenations, so dataFiles must end with a path separator for
        ' CURRUSER.Text to become a folder name.
        Dim inboxReader As StreamReader = New StreamReader(dataFiles & CURRUSER.Text & "\inbox")
        inboxContents = inboxReader.ReadToEnd()
        inboxReader.Close()

        ' Each entry is used as a file name in the same folder, so "m1;m2" opens two message
        ' files.
        Dim ViewerList() As String = inboxContents.Split(";")

        INBOXLIST.Items.Clear()
        For Each itm As String In ViewerList
            Dim strviewer As StreamReader = New StreamReader(dataFiles & CURRUSER.Text & "\" & itm)
            Dim strvTemp As String = strviewer.ReadToEnd()
            strviewer.Close()

            ' A message file needs at least two fields here, or indexing field 1 throws.
            Dim strvList() As String = strvTemp.Split(";")
            Dim encSubject As String = strvList(1)
            Dim fromUser As String = strvList(0)
            Dim subject As String = DoUnBinary(encSubject)

            ' For example, sender "bob", subject "Hi" and file "m1" give "bob : Hi |m1".
            Dim inboxLine As String = fromUser & " : " & subject & " |" & itm

            INBOXLIST.Items.Add(inboxLine)
        Next

    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextMessageEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        newtext.Show()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TOOLSTSTATUSSELECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim adStatus As String

        ' Only the exact reply "HIDE" hides the label. Any other reply, including an empty one,
        ' shows the label and fetches an ad.
        adStatus = sendHttpRequest(LoginServer & "?action=checkads&privKey=" & "YOUR_PRIVATE_KEY" & "&username=" & CURRUSER.Text)

        If adStatus = "HIDE" Then
            AD_LABEL.Visible = False
        Else

            AD_LABEL.Visible = True

            Dim adReply As String = sendHttpRequest(LoginServer & "?action=getad&privKey=" & "YOUR_PRIVATE_KEY")

            ' The ad reply is "text|link". If it has no "|", TEMP gets an empty string, which the
            ' click handler ignores.
            Dim adParts() As String = adReply.Split("|")
            Dim adText As String = adParts(0)
            Dim adLink As String = If(adParts.Length > 1, adParts(1), "")

            AD_LABEL.Text = adText
            TEMP.Text = adLink

        End If

    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        loadInbox()
    End Sub

    Private Sub INBOXLIST_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INBOXLIST.SelectedIndexChanged

        ' A cleared selection gives Nothing, which VB treats as equal to "", so the handler exits
        ' before parsing.
        If INBOXLIST.SelectedItem = "" Then Exit Sub

        Dim strtemp As String = INBOXLIST.SelectedItem

        Dim strtemplist() As String = strtemp.Split("|")
        If strtemplist.Length < 2 Then Exit Sub
        ' The last piece is taken, so a subject that contains "|" still yields the file name. For
        ' example, "bob : a|b |m1" splits into three pieces, and the last is "m1".
        Dim filetoopen As String = strtemplist(strtemplist.Length - 1)
        Dim strsreader As StreamReader = New StreamReader(dataFiles & CURRUSER.Text & "\" & filetoopen)
        Dim strstemp As String = strsreader.ReadToEnd()
        strsreader.Close()
        ' This handler needs three fields. The sender is shown as stored, and the subject and body
        ' are decoded.
        Dim strarr() As String = strstemp.Split(";")
        Dim strfrom As String = strarr(0)
        Dim strsubject As String = strarr(1)
        Dim strmess As String = strarr(2)
        Dim strfullmess As String = DoUnBinary(strmess)
        Dim strfullsubject As String = DoUnBinary(strsubject)

        MSGFROM.Text = strfrom
        MSGSUBJECT.Text = strfullsubject
        VIEWERBOX.Text = strfullmess
        MSGOPTIONS.Visible = True
        REPLYBUTTON.Visible = True


        Me.Text = "SecuriSend - Inbox"

    End Sub

    Private Sub TOOLSTNEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TOOLSTNEW.Click
        newtext.Show()
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        dlmessages.Show()

    End Sub

    Private Sub ToolStripButton1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        loadInbox()
    End Sub

    Private Sub REPLYBUTTON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REPLYBUTTON.Click

        newtext.Show()
        newtext.TOID.Text = MSGFROM.Text
        newtext.SUBJECT.Text = "RE: " & MSGSUBJECT.Text
        ' The reply quotes the decoded original body below two blank lines and a marker line, so
        ' typing starts at the top.
        newtext.CONTENT.Text = Environment.NewLine & Environment.NewLine & "----- ORIGINAL MESSAGE ----- " & Environment.NewLine & VIEWERBOX.Text

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' Resetting the user label and the list first leaves no inbox data on this form when the
        ' start form takes over.
        CURRUSER.Text = "Logged Out"
        INBOXLIST.Items.Clear()

        starting.Show()

        Me.Close()

    End Sub

    Private Sub AboutSecuriSendToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutSecuriSendToolStripMenuItem.Click
        about.Show()
    End Sub

    Private Sub SendMessageToSecuriSendToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMessageToSecuriSendToolStripMenuItem.Click
        newtext.Show()
        newtext.TOID.Text = "SecuriSend"
    End Sub

    Private Sub RefreshInboxFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshInboxFileToolStripMenuItem.Click
        loadInbox()
    End Sub

    Private Sub HelpContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpContentsToolStripMenuItem.Click
        openLink("http://messaging.example/help")
    End Sub

    Private Sub CryptTestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AD_LABEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AD_LABEL.Click
        If TEMP.Text.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse TEMP.Text.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            openLink(TEMP.Text)
        End If
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        ' Only the replies "KeyWrong" and "uptodate" produce a message, and any other reply shows
        ' nothing.
        Dim updateStatus As String = sendHttpRequest(LoginServer & "?action=checkupdate&privKey=" & privKey)
        If updateStatus = "KeyWrong" Then
            MsgBox("This software is out of date. Please update this software", MsgBoxStyle.Critical, "Software out of date")
        End If
        If updateStatus = "uptodate" Then
            MsgBox("This software is up to date", MsgBoxStyle.Information, "Up to date")
        End If
    End Sub
End Class
