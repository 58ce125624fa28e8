Imports Scadenziario

<Collection("Programma")>
<TestCaseOrderer("Scadenziario.Tests.Alfabetico", "Scadenziario.Tests")>
Public Class MaschereTest

    <Fact>
    Public Sub RegistrazioneRifiutaCodici()
        Dim f = Avvia()
        Lancia(Sub() f.AttivazioneSoftwareToolStripMenuItem.PerformClick())
        Dim r = Attendi(Of Registrazione)()
        Dim prova = Function(nome As String, codice As String)
                        Esegui(Sub()
                                   r.TextBox1.Text = nome
                                   r.TextBox2.Text = codice
                               End Sub)
                        Scatta(r.Timer1)
                        Return Esegui(Function() r.Button6.Enabled)
                    End Function
        Assert.False(prova("Mario", "12345678"))
        Assert.False(prova("Mario Rossi", "1234567"))
        Assert.True(prova("Mario Rossi", "12345678"))
        Lancia(Sub() r.Button6.PerformClick())
        Assert.Equal("Codice di attivazione invalido!", Rispondi())
        Assert.Equal("None", ReadKey("HKCU\Software\FenriVel\Scadenziario\reg-code", "None"))
        Esegui(Sub() r.Button5.PerformClick())
    End Sub

    <Fact>
    Public Sub AggiungiEModificaMovimento()
        Dim lv = Scheda("t6")
        Dim f = Form
        Lancia(Sub() f.ToolStripButton1.PerformClick())
        Dim a = Attendi(Of Aggiungi)()
        Esegui(Sub()
                   a.TextBox1.Text = "l'affitto ^"
                   a.TextBox2.Text = "1.234,50"
                   a.TextBox3.Text = ""
                   a.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv).Any(Function(x) x.Contains("l'affitto ^ |1.234,50| |1.234,50")))
        ' un importo che non e' un numero resta da correggere
        Lancia(Sub() f.AggiungiToolStripMenuItem.PerformClick())
        a = Attendi(Of Aggiungi)()
        Esegui(Sub() a.TextBox1.Text = "spesa")
        Esegui(Sub() a.TextBox3.Text = "abc")
        Lancia(Sub() a.Button1.PerformClick())
        Assert.Equal("Importo non valido", Rispondi())
        Assert.True(Esegui(Function() a.Visible))
        Esegui(Sub()
                   a.TextBox3.Text = "34,50"
                   a.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv).Any(Function(x) x.Contains("spesa | |34,50|1.200,00")))
        ' modifica della riga selezionata
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "spesa ").Selected = True)
        Lancia(Sub() f.ToolStripButton3.PerformClick())
        a = Attendi(Of Aggiungi)()
        Assert.Equal("34,50", Esegui(Function() a.TextBox3.Text))
        Esegui(Sub()
                   a.TextBox1.Text = "spesa grande"
                   a.TextBox3.Text = "100"
                   a.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv).Any(Function(x) x.Contains("spesa grande | |100,00|1.134,50")))
        Assert.Equal(2, Righe(lv).Count)
    End Sub

End Class
