Imports System.Drawing.Printing

Public Class Configurazione

    Private Sub Configurazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CBool accepts True, False or numeric text; any other stored value raises an error here.
        CheckBox1.Checked = CBool(ReadKey("HKCU\Software\FenriVel\Scadenziario\mostraoggi", "True"))
        ' Any value except exactly False checks the box, the same test Form1's Timer2 applies
        ' before warning.
        CheckBox2.Checked = ReadKey("HKCU\Software\FenriVel\Scadenziario\settings\attiva-scadenze", "True") <> "False"
        For Each stampante As String In PrinterSettings.InstalledPrinters
            ComboBox1.Items.Add(stampante)
        Next
        ComboBox1.Text = ReadKey("HKCU\Software\FenriVel\Scadenziario\settings\stampante", "")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CreateKey("HKCU\Software\FenriVel\Scadenziario\mostraoggi", CheckBox1.Checked)
        CreateKey("HKCU\Software\FenriVel\Scadenziario\settings\attiva-scadenze", CheckBox2.Checked)
        ' Form1's stampa uses this name whenever it is not empty, after applying the A4 key.
        CreateKey("HKCU\Software\FenriVel\Scadenziario\settings\stampante", ComboBox1.Text)
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes without writing any key.
        Me.Close()
    End Sub

End Class
