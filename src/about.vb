''' <summary>
''' Fills the about box labels from the registration globals set in Main. The holder's name is shown
''' only when Registered is true, otherwise the text for the trial version appears. The registration
''' code and the installation code are always shown.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Registered Then
            Label3.Text = "Concesso in licenza a: " & appReg
        Else
            Label3.Text = "Versione di prova"
        End If
        Label4.Text = "Codice di registrazione: " & regCode
        Label5.Text = "Codice di installazione: " & CodiceInstallazione()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
