Imports System.Net
Imports System.Collections.Specialized

''' <summary>
''' Sends the bug report typed in TextBox1 to the program's web server as a form post, together with
''' the app name, the version and the registration code and holder from Globale. The form closes
''' only when the reply is exactly "OK". An empty report is refused before anything is sent.
''' </summary>
Public Class SegnalaBug

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then
            MsgBox("Descrivere il problema prima di inviare la segnalazione", MsgBoxStyle.Exclamation, "Scadenziario")
            Exit Sub
        End If
        ' From here on, any failure jumps to ex and shows the same connection message. This covers
        ' a WebClient exception and a reply other than "OK" (see the GoTo below).
        On Error GoTo ex
        Dim wc As New WebClient
        Dim valori As New NameValueCollection
        valori.Add("app", "Scadenziario")
        valori.Add("ver", "2.01")
        valori.Add("appreg", regCode & " - " & appReg)
        valori.Add("testo", TextBox1.Text)
        ' UploadValues posts the collection as form fields, and the reply bytes are read back as
        ' UTF-8 text.
        Dim risposta As String = System.Text.Encoding.UTF8.GetString(wc.UploadValues("http://www.fenrivel.it/segnalabug", valori))
        If risposta <> "OK" Then GoTo ex
        MsgBox("Segnalazione inviata, grazie", MsgBoxStyle.Information, "Scadenziario")
        Me.Close()
        Exit Sub
ex:     MsgBox("Impossibile inviare la segnalazione. La connessione con il server non è stata possibile", MsgBoxStyle.Critical, "Scadenziario")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
