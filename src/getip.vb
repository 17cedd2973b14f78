Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Module getip
    Public privKey As String = "YOUR_PRIVATE_KEY"
    ''' <summary>
    ''' Ends in a backslash, so callers append names directly, such as "commserver" or a user name
    ''' followed by "\inbox".
    ''' </summary>
    Public dataFiles As String = (Application.StartupPath & "\")

    ''' <summary>
    ''' Built when the module is first used, so the commserver file must already exist. The URL
    ''' holds the resolved IP address, not the host name.
    ''' </summary>
    Public LoginServer As String = "https://" & getServerFile() & "/securisend/login.php"

    Public Function getServerFile()
        Dim objReader As New System.IO.StreamReader(dataFiles & "commserver")
        Dim FILECONTENT As String = objReader.ReadToEnd()
        objReader.Close()
        Dim hst As String
        ' The whole file content is passed to DNS as the host name, and only the first address
        ' returned is used.
        hst = Dns.GetHostEntry(FILECONTENT).AddressList(0).ToString
        Return hst
    End Function

    Private Function customCertValidation(sender As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, errors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Accepts a certificate only when the TLS check reported no policy errors at all.
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function

    Function sendHttpRequest(ByVal requestUrl As String)
        Dim webClient As WebClient = New WebClient()
        Try
            'If we proceed, only a trusted certificate for the server's address is accepted.
            Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf customCertValidation
            Dim responseData As String = webClient.DownloadString(requestUrl)
            Return responseData
        Catch ex As Exception
            MsgBox("Can not connect to SecuriSend SSL Server. Exception: " & ex.ToString)
            ' Any failure shows a message box and returns False, which reaches callers as "False"
            ' in a String or as 0 in an Integer.
            Return False
        End Try
    End Function

    Public Function DoBinary(ByVal InputVal As String)
        Dim ConVal As String = Nothing
        Dim sb As New System.Text.StringBuilder
        ' Each ASCII byte becomes eight binary digits followed by a "3". For example, "A" (65)
        ' gives 010000013, which becomes 212222213 after the swap below.
        For Each Character As Byte In System.Text.Encoding.ASCII.GetBytes(InputVal)
            sb.Append(System.Convert.ToString(Character, 2).PadLeft(8, "0"c))
            sb.Append("3") 'THIS IS OUR SPACE CHARACTER
        Next
        ConVal = sb.ToString
        Dim NewConVal As String = ConVal.Replace("0", "2") 'WE CONVERT THE ZEROS TO 2 SO WE CAN REPLACE MULTIPLE RANGES IN OUR DoUnBinary function without messing up the 1's and 0's
        Return NewConVal
    End Function

    Public Function DoUnBinary(ByVal GetInputVal As String)
        Dim byteArray() As Byte
        Dim binaryString As String
        Dim unBinaryString As String = Nothing
        Dim FirstString As String = GetInputVal.Replace("2", "0")  'WE CHANGE 2 TO ZERO (0) HERE
        Dim SecondString As String = FirstString.Replace("3", " ") 'WE CHANGE OUT 3's back to spaces ( ) here 1's and 0's.
        ' After the swaps are undone, every character other than 0 and 1 is removed. For example,
        ' 212222213 becomes 01000001, which is read back as 65, "A".
        binaryString = System.Text.RegularExpressions.Regex.Replace(SecondString, "[^01]", "")
        ' An empty input gives an upper bound of -1 here, which means an empty array and an empty
        ' result.
        ReDim byteArray((binaryString.Length / 8) - 1)
        For i As Integer = 0 To byteArray.Length - 1
            byteArray(i) = System.Convert.ToByte(binaryString.Substring(i * 8, 8), 2)
        Next
        unBinaryString = System.Text.Encoding.ASCII.GetString(byteArray)
        Return unBinaryString
    End Function

    'Mono's shell execute opens no links on Linux: there, xdg-open opens them.
    Sub openLink(ByVal link As String)
        Try
            ' Only a Win32Exception triggers the fallback, and any other exception reaches the
            ' caller.
            Process.Start(link)
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("xdg-open", link)
        End Try
    End Sub

    Function sendMessage(ByVal FromUser As String, ByVal ToUser As String, ByVal Subject As String, ByVal Message As String)
        Dim EncryptedSubject As String = DoBinary(Subject)
        Dim EncryptedMessage As String = DoBinary(Message)
        ' The subject and body travel as DoBinary digit strings, while the user names and key are
        ' appended to the query as given.
        Dim serverResponse As String = sendHttpRequest(LoginServer & "?action=sendmessage&privKey=" & privKey & "&touser=" & ToUser & "&fromuser=" & FromUser & "&subject=" & EncryptedSubject & "&message=" & EncryptedMessage)
        Return serverResponse
    End Function
End Module
