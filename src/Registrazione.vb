Imports System.ComponentModel
''' <summary>
''' Registration dialog that stays open until one of its buttons sets chiusura. Closing it returns
''' control to whatever showed it, such as the ShowDialog call in CheckLicenza.
''' </summary>
Public Class Registrazione

    ''' <summary>
    ''' Gate checked by Registrazione_Closing. Only Button5, Button8 and a successful activation set
    ''' it to True, so every other close attempt is cancelled.
    ''' </summary>
    Private chiusura As Boolean = False
    Private Sub Registrazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Registrazione Scadenziario - Ver. 2.01"
        Label1.Text = "Scadenziario - Versione:2.01"
        Me.Show()
        Label6.Text = CodiceInstallazione()

        ' GetDayLeft returns 0 when its registry value is missing or no candidate matches, so
        ' Button5 then stays disabled.
        Dim Giorni As Int32 = testlicenza.GetDayLeft

        Button5.Enabled = (Giorni > 0)
        ' A missing FirstRun value falls back to Now, giving diff 0 and a full 15 days.
        Dim primo As Date = Registro.ReadKey("HKCU\Software\FenriVel\Scadenziario\FirstRun", Now)

        ' Math.Abs makes a FirstRun date in the future use up days as well.
        Dim diff As Integer = Math.Abs(DateDiff(DateInterval.Day, Now, primo))

        Dim trial As Int32 = 15 - diff


        ' Keeps the shown count in 0..15. For example, a first run 20 days ago gives 15 - 20 = -5,
        ' which becomes 0.
        If trial < 0 Or trial > 15 Then
            trial = 0
        End If
        Registro.CreateKey("HKCU\Software\FenriVel\Scadenziario\Trialleft", trial)
        Label2.Text = "Restano " & trial & " giorni di prova gratuita"
        Application.DoEvents()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim prima As Boolean = Button6.Enabled
        ' The button state is polled rather than updated on text changes. Activation needs a name
        ' longer than 5 characters and a code of exactly 8, the length that generacod produces.
        Button6.Enabled = Len(TextBox1.Text) > 5 And Len(TextBox2.Text) = 8
        ' Focus moves only when the state flips, so each tick does not steal focus.
        If Button6.Enabled <> prima Then
            Button6.Focus()
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Runs once after Button7 disabled itself, limiting repeated browser launches.
        Button7.Enabled = True
        Timer2.Enabled = False
    End Sub

    Private Sub Registrazione_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing


        If chiusura = False Then
            e.Cancel = True
        End If


    End Sub

    ''' <summary>
    ''' Writes into TextBox2 the code that Button6_Click will accept for the current name, using the
    ''' same derivation.
    ''' </summary>
    Private Sub generacod()
        Dim code As String = CodiceInstallazione() & "SALT_PLACEHOLDER" & TextBox1.Text
        code = Strings.Left(UCase(SHA1(code)), 8)
        TextBox2.Text = code
    End Sub
    Private Sub Registrazione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' While Ctrl+Alt+F12 is held, every Timer3 tick regenerates the code. Releasing any key
        ' stops it.
        If e.Alt And e.Control And e.KeyCode = Keys.F12 Then
            Timer3.Enabled = True
        End If
    End Sub

    Private Sub Registrazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Timer3.Enabled = False
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        generacod()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        chiusura = True
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Timer1.Enabled = False
        Button6.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' DateAndTime.Timer counts seconds since midnight. The loop pauses about one second, and
        ' DoEvents keeps the form repainting meanwhile.
        Dim st As Single = DateAndTime.Timer
        Do While DateAndTime.Timer < st + 1
            Application.DoEvents()
            Sleep(50)
        Loop
        ' This must match CheckLicenza's derivation exactly, or a saved registration will fail at
        ' the next start.
        Dim code As String = CodiceInstallazione() & "SALT_PLACEHOLDER" & TextBox1.Text
        code = Strings.Left(UCase(SHA1(code)), 8)

        If code = TextBox2.Text Then
            ' reg-code and reg-to are the two values CheckLicenza re-hashes at startup.
            Registro.CreateKey("HKCU\Software\FenriVel\Scadenziario\reg-code", TextBox2.Text)
            Registro.CreateKey("HKCU\Software\FenriVel\Scadenziario\reg-to", TextBox1.Text)
            Registro.CreateKey("HKCU\Software\FenriVel\Scadenziario\reg-date", Now)
            MsgBox("Attivazione eseguita", MsgBoxStyle.Information, "Scadenziario")
            chiusura = True
            Me.Close()
        Else
            MsgBox("Codice di attivazione invalido!", MsgBoxStyle.Critical, "Scadenziario")
            ' Polling resumes so Button6 re-enables once a new 8-character code is typed.
            Timer1.Enabled = True
            TextBox2.Text = ""
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' The purchase page receives the installation code and the escaped name.
        System.Diagnostics.Process.Start("http://www.vendor.example/acquista.asp?soft=Scadenziario&ids=" & CodiceInstallazione() & "&nin=" & Uri.EscapeDataString(TextBox1.Text))
        Button7.Enabled = False
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' End terminates the process, so code after ShowDialog in CheckLicenza never runs on this
    ''' path.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Application.DoEvents()
        chiusura = True
        Me.Hide()
        Application.DoEvents()
        Me.Close()
        Application.Exit()
        End
    End Sub
End Class
