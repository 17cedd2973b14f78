''' <summary>
''' Sends a message from the user named on MainForm to the entered recipient via getip.sendMessage,
''' closing the form only on success.
''' </summary>
Public Class newtext

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sendstatus As String = getip.sendMessage(MainForm.CURRUSER.Text, TOID.Text, SUBJECT.Text, CONTENT.Text)
        ' Only the exact returned string "sent" counts as success; any other result keeps the form
        ' and its fields open for another attempt.
        If sendstatus = "sent" Then
            MsgBox("Your message was sent successfully", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Information, "Sent")
            Me.Close()
        Else
            MsgBox("An error occured while sending the message. Please try again", MsgBoxStyle.Exclamation Or MsgBoxStyle.ApplicationModal, "Error Sending")
        End If
    End Sub

    Private Sub newtext_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
