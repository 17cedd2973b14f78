Imports System.IO
Public Class dlmessages
    Private Sub dlmessages_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Show()
        Me.Refresh()
        ' The response body is converted to Integer. If sendHttpRequest fails it returns False,
        ' which converts to 0, so a failed request takes the no-messages path.
        Dim messageNumber As Integer = sendHttpRequest(LoginServer & "?privKey=" & privKey & "&action=messagelistnumber&username=" & MainForm.CURRUSER.Text)
        If messageNumber = "0" Then
            'LOAD AND DISPLAY MAIN FORM THEN CLOSE THIS FORM
            MsgBox("You have no messages waiting to download", MsgBoxStyle.Information, "No Messages")
            MainForm.loadInbox()
            Close()
        Else
            TOTALDOWNLOAD.Text = messageNumber
            MainForm.Text = "SecuriSend - " & messageNumber & " new Message(s)"
            Dim client As New System.Net.WebClient()
            ' Each record holds four fields split by ";": the message path or ID, the sender, the
            ' subject and the encoded body. When there are several messages, records are split by
            ' "|".
            Dim messageList As String = client.DownloadString(LoginServer & "?privKey=" & privKey & "&action=messagelist&username=" & MainForm.CURRUSER.Text)
            While client.IsBusy
            End While
            ProgressBar1.Style = ProgressBarStyle.Continuous
            Dim boolEmpty As Boolean = False
            ' With exactly one message, the list is a single record and is not split on "|".
            If messageNumber = "1" Then
                Dim MessageMain() As String = messageList.Split(";")
                ' Turning backslashes into slashes lets GetFileName strip any folder part on
                ' either platform. For example, in\42 gives 42, so the file lands directly in the
                ' user's folder.
                Dim messageID As String = Path.GetFileName(MessageMain(0).Replace("\", "/"))
                Dim fromUser As String = MessageMain(1)
                Dim subject As String = MessageMain(2)
                Dim encMessage As String = MessageMain(3)
                ' Each message gets one file, named by its ID and overwritten if it already
                ' exists. The file keeps the sender, subject and body but not the ID.
                Dim messageFile As New StreamWriter(dataFiles & MainForm.CURRUSER.Text & "\" & messageID)
                Dim messageFileN As String = fromUser & ";" & subject & ";" & encMessage
                messageFile.Write(messageFileN)
                messageFile.Close()
                'READ AND PUT MESSAGEID INTO INBOX FILE AND DISPLAY ONSCREEN
                Dim r As StreamReader
                r = New StreamReader(dataFiles & MainForm.CURRUSER.Text & "\inbox")
                Dim inboxContents As String = r.ReadToEnd() 'THE CONTENTS OF THE INBOX FILE
                ' If the inbox was empty, the new content is "ID;" with a trailing separator,
                ' which the block after the branches trims.
                If inboxContents = "" Then boolEmpty = True
                r.Close()
                ' The inbox is a ";"-separated list of IDs, newest first, because each new ID is
                ' written in front.
                Dim setMsgId As String = messageID & ";" & inboxContents
                Dim objWriter As New System.IO.StreamWriter(dataFiles & MainForm.CURRUSER.Text & "\inbox")
                objWriter.Write(setMsgId)
                objWriter.Close()

                AMOUNTDOWNLOAD.Text = "1"
                ProgressBar1.Minimum = 0
                ProgressBar1.Maximum = 1
                ProgressBar1.Value = 1
            Else
                Dim deMessageMain() As String = messageList.Split("|")
                Dim messageCount As Integer = 0
                For Each x In deMessageMain
                    Dim ReadMessageMain() As String = x.Split(";")
                    Dim ReadmessageID As String = Path.GetFileName(ReadMessageMain(0).Replace("\", "/"))
                    Dim ReadfromUser As String = ReadMessageMain(1)
                    Dim Readsubject As String = ReadMessageMain(2)
                    Dim ReadencMessage As String = ReadMessageMain(3)
                    Dim ReadMessageFile As New StreamWriter(dataFiles & MainForm.CURRUSER.Text & "\" & ReadmessageID)
                    Dim ReadMessageFileN As String = ReadfromUser & ";" & Readsubject & ";" & ReadencMessage
                    ReadMessageFile.Write(ReadMessageFileN)
                    ReadMessageFile.Close()
                    'READ AND PUT MESSAGEID INTO INBOX FILE AND DISPLAY ONSCREEN
                    Dim rr As StreamReader
                    rr = New StreamReader(dataFiles & MainForm.CURRUSER.Text & "\inbox")
                    Dim ReadinboxContents As String = rr.ReadToEnd() 'THE CONTENTS OF THE INBOX FILE
                    ' Only the first pass can find the inbox empty, since every pass writes to it.
                    ' For example, IDs 7 then 8 going into an empty inbox give "7;" then "8;7;",
                    ' which is later trimmed to "8;7".
                    If ReadinboxContents = "" Then boolEmpty = True
                    rr.Close()
                    Dim ReadsetMsgId As String = ReadmessageID & ";" & ReadinboxContents
                    Dim ReadobjWriter As New System.IO.StreamWriter(dataFiles & MainForm.CURRUSER.Text & "\inbox")
                    ReadobjWriter.Write(ReadsetMsgId)
                    ReadobjWriter.Close()
                    messageCount = messageCount + 1
                    AMOUNTDOWNLOAD.Text = messageCount
                    ProgressBar1.Minimum = 0
                    ' The bar fills when messageCount reaches the count from the first request.
                    ProgressBar1.Maximum = messageNumber
                    ProgressBar1.Value = messageCount
                    ' The loop blocks the UI thread's message pump, so the one-second pause and
                    ' the repaint below are what let the user see each step.
                    Threading.Thread.Sleep(1000)
                    Me.Show()
                    Me.Refresh()
                Next
            End If
            'REMOVE TRAILING SEMICOLON
            If boolEmpty = True Then
                Dim inboxContents As String
                Dim r As StreamReader
                r = New StreamReader(dataFiles & MainForm.CURRUSER.Text & "\inbox")
                inboxContents = r.ReadToEnd() 'THE CONTENTS OF THE INBOX FILE
                r.Close()
                ' Drops the last character, which is the ";" left when the first new ID went into
                ' an empty inbox.
                Dim trimmedInbox As String = inboxContents.Substring(0, inboxContents.Length - 1)
                Dim objWriter As New System.IO.StreamWriter(dataFiles & MainForm.CURRUSER.Text & "\inbox")
                objWriter.Write(trimmedInbox)
                objWriter.Close()
            End If
            ' After a download, the form stays open until the close button is clicked.
            PROGRESSSTATUS.Visible = True
            CLOSEBUTTON.Visible = True
        End If
    End Sub

    Private Sub CLOSEBUTTON_Click(sender As Object, e As EventArgs) Handles CLOSEBUTTON.Click
        ' Reloading the main form's inbox displays the IDs just added.
        MainForm.loadInbox()
        Close()
    End Sub
End Class
