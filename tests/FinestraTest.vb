Imports Scadenziario

<Collection("Programma")>
Public Class FinestraTest

    Private Shared Function Giorno(ByVal d As Date) As Double
        Return d.Date.ToOADate
    End Function

    Private Shared Sub Movimento(ByVal tabella As String, ByVal data As Date, ByVal descrizione As String, ByVal entrata As Double, ByVal uscita As Double, Optional ByVal attivo As Boolean = True, Optional ByVal colore As String = "normale")
        Esegui(Sub() EseguiSql("insert into " & tabella & " (data1, descrizione, entrata, uscita, attivo, colore) values (?, ?, ?, ?, ?, ?)", data.Date, descrizione, entrata, uscita, attivo, colore))
    End Sub

    <Fact>
    Public Sub AvvioMostraLeSchede()
        Dim f = Avvia()
        Dim schede = Esegui(Function() f.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
        Assert.Equal({"Conto", "Conto 2", "Conto 3", "Conto 4", "Conto 5", "Cassa", "Ordini Clienti", "Ordini Fornitori", "Memo", "Rubrica"}, schede)
        ' il ridisegno della finestra passa da ToolB senza messaggi di errore
        Esegui(Sub() f.Invalidate())
        Threading.Thread.Sleep(600)
        Assert.True(NessunMessaggio())
    End Sub

    <Fact>
    Public Sub ContoConSaldoEColori()
        Dim lv = Scheda("t1")
        Dim oggi = Now.Date
        Dim inizio = New Date(oggi.Year, oggi.Month, 1)
        Movimento("conto", inizio.AddMonths(-1), "prima", 100, 0)
        Movimento("conto", inizio.AddMonths(-1), "prima spenta", 1000, 0, False)
        Movimento("conto", inizio, "stipendio", 50, 0, True, "evidenziatore")
        Movimento("conto", inizio, "spenta", 0, 70, False)
        Movimento("conto", oggi.AddDays(40 - oggi.Day), "fuori mese", 0, 10)
        If oggi.Day < 28 Then Movimento("conto", oggi.AddDays(1), "futura", 0, 300)
        Aggiorna()
        Dim r = Righe(lv)
        Assert.Equal(FormatDateTime(inizio, DateFormat.ShortDate) & "|stipendio |50,00| |150,00", r(0))
        Assert.Equal(FormatDateTime(inizio, DateFormat.ShortDate) & "|spenta | |70,00|150,00", r(1))
        Esegui(Sub()
                   Assert.Equal(colorEvidenziatore, lv.Items(0).SubItems(2).BackColor)
                   Assert.Equal(color2, lv.Items(1).ForeColor)
                   Assert.False(lv.Items(1).Checked)
               End Sub)
        If oggi.Day < 28 Then
            Assert.Equal("Saldo ad Oggi:||||150,00", r(2))
            Assert.Equal(FormatDateTime(oggi.AddDays(1), DateFormat.ShortDate) & "|futura | |300,00|-150,00", r(3))
            Esegui(Sub()
                       Assert.Equal(color3, lv.Items(3).ForeColor)
                       Assert.Equal(color4, lv.Items(3).SubItems(4).ForeColor)
                   End Sub)
        End If
        Assert.DoesNotContain(r, Function(x) x.Contains("fuori mese"))
    End Sub

End Class
