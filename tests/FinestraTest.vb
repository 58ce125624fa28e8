Imports Scadenziario

''' <summary>
''' Drives the running main window through the shared Programma helpers, one scenario per test. Each
''' test calls Scheda or Avvia to get the window with empty tables, inserts rows directly with
''' EseguiSql, asks for a reload (Aggiorna, or a Timer1 tick through Scatta) and reads the list back
''' as pipe-joined rows from Righe. All control access runs on the window thread through Esegui, and
''' actions that raise a message box go through Lancia and are answered with Rispondi. The Programma
''' collection shares one program instance with MaschereTest, and the Alfabetico orderer runs tests
''' by name, so the Z1_ and Z2_ tests, which end the program, come last.
''' </summary>
<Collection("Programma")>
<TestCaseOrderer("Scadenziario.Tests.Alfabetico", "Scadenziario.Tests")>
Public Class FinestraTest

    ''' <summary>
    ''' Drops the time of day before converting, so every moment of one day gives the same whole OLE
    ''' Automation day number.
    ''' </summary>
    Private Shared Function Giorno(ByVal d As Date) As Double
        Return d.Date.ToOADate
    End Function

    ''' <summary>
    ''' Inserts one row straight into the given table on the window thread. The table name is joined
    ''' into the SQL and the six values are passed as positional parameters in column order. The
    ''' date is cut to midnight, and by default the row is active with colour normale.
    ''' </summary>
    Private Shared Sub Movimento(ByVal tabella As String, ByVal data As Date, ByVal descrizione As String, ByVal entrata As Double, ByVal uscita As Double, Optional ByVal attivo As Boolean = True, Optional ByVal colore As String = "normale")
        Esegui(Sub() EseguiSql("insert into " & tabella & " (data1, descrizione, entrata, uscita, attivo, colore) values (?, ?, ?, ?, ?, ?)", data.Date, descrizione, entrata, uscita, attivo, colore))
    End Sub

    <Fact>
    Public Sub AvvioMostraLeSchede()
        ' Starts the program only if it is not already running, so this test may reuse the window
        ' left by an earlier one.
        Dim f = Avvia()
        Dim schede = Esegui(Function() f.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
        ' Tab captions are compared in order, so adding, removing or reordering a tab breaks this
        ' assertion.
        Assert.Equal({"Conto", "Conto 2", "Conto 3", "Conto 4", "Conto 5", "Cassa", "Ordini Clienti", "Ordini Fornitori", "Memo", "Rubrica"}, schede)
        ' il ridisegno della finestra passa da ToolB senza messaggi di errore
        Esegui(Sub() f.Invalidate())
        ' Invalidate only queues a repaint, so the pause gives the paint a chance to run before
        ' checking that no message box or error dialog appeared.
        Threading.Thread.Sleep(600)
        Assert.True(NessunMessaggio())
    End Sub

    <Fact>
    Public Sub ContoConSaldoEColori()
        ' Scheda empties all ten tables, clears the search box and opens tab t1, so the rows below
        ' are the only data.
        Dim lv = Scheda("t1")
        Dim oggi = Now.Date
        Dim inizio = New Date(oggi.Year, oggi.Month, 1)
        ' Last month's rows feed the opening balance: the active 100 counts, the inactive 1000
        ' does not.
        Movimento("conto", inizio.AddMonths(-1), "prima", 100, 0)
        Movimento("conto", inizio.AddMonths(-1), "prima spenta", 1000, 0, False)
        Movimento("conto", inizio, "stipendio", 50, 0, True, "evidenziatore")
        Movimento("conto", inizio, "spenta", 0, 70, False)
        ' Always lands in next month, because today plus (40 - day) is the 1st plus 39 days; on
        ' the 10th, for example, it adds 30. The row must not appear in the single-month view.
        Movimento("conto", oggi.AddDays(40 - oggi.Day), "fuori mese", 0, 10)
        ' Only before the 28th is tomorrow sure to fall in the current month, February included,
        ' so the future-row checks are skipped late in the month.
        If oggi.Day < 28 Then Movimento("conto", oggi.AddDays(1), "futura", 0, 300)
        Aggiorna()
        Dim r = Righe(lv)
        ' The balance of 150,00 is last month's active 100 plus 50. Descriptions carry a trailing
        ' space, amounts use comma decimals, and an empty amount column shows a single space.
        Assert.Equal(FormatDateTime(inizio, DateFormat.ShortDate) & "|stipendio |50,00| |150,00", r(0))
        ' The inactive row leaves the running balance at 150,00.
        Assert.Equal(FormatDateTime(inizio, DateFormat.ShortDate) & "|spenta | |70,00|150,00", r(1))
        ' The evidenziatore colour paints the background of the amount cell, and an inactive row
        ' gets color2 text and an unchecked box.
        Esegui(Sub()
                   Assert.Equal(colorEvidenziatore, lv.Items(0).SubItems(2).BackColor)
                   Assert.Equal(color2, lv.Items(1).ForeColor)
                   Assert.False(lv.Items(1).Checked)
               End Sub)
        If oggi.Day < 28 Then
            ' A Saldo ad Oggi row with today's balance separates past rows from later ones; the
            ' future outflow of 300 then takes the balance to 150 - 300 = -150.
            Assert.Equal("Saldo ad Oggi:||||150,00", r(2))
            Assert.Equal(FormatDateTime(oggi.AddDays(1), DateFormat.ShortDate) & "|futura | |300,00|-150,00", r(3))
            Esegui(Sub()
                       ' A row dated after today is drawn in color3, and its negative balance cell
                       ' in color4.
                       Assert.Equal(color3, lv.Items(3).ForeColor)
                       Assert.Equal(color4, lv.Items(3).SubItems(4).ForeColor)
                   End Sub)
        End If
        Assert.DoesNotContain(r, Function(x) x.Contains("fuori mese"))
    End Sub

    ' Timer1 ricarica la lista quando refr e' impostato
    Private Shared Sub Attendi(ByVal lv As ListView, ByVal prova As Func(Of List(Of String), Boolean))
        ' Ticks Timer1 on every poll, so a reload requested after the previous tick is still
        ' picked up. Condizione retries every 400 ms and throws TimeoutException after 20 seconds.
        Condizione(Function()
                       Scatta(Form.Timer1)
                       Return prova(Righe(lv))
                   End Function)
    End Sub

    <Fact>
    Public Sub MesiMostrati()
        Dim lv = Scheda("t1")
        Dim inizio = New Date(Now.Year, Now.Month, 1)
        Movimento("conto", inizio.AddMonths(-1), "scorso", 1, 0)
        Movimento("conto", inizio, "questo", 1, 0)
        Movimento("conto", inizio.AddMonths(1), "prossimo", 1, 0)
        Dim f = Form
        ' Ticks Timer1, then returns the trimmed description column of every non-Saldo row joined
        ' by commas, for example scorso,questo.
        Dim descrizioni = Function()
                              Scatta(f.Timer1)
                              Return String.Join(",", Righe(lv).Where(Function(r) Not r.StartsWith("Saldo")).Select(Function(r) Trim(r.Split("|"c)(1))))
                          End Function
        Aggiorna()
        ' By default only the current month is listed.
        Assert.Equal("questo", descrizioni())
        ' mese singolo: la freccia indietro sposta il mese
        Esegui(Sub() f.Button3.PerformClick())
        Condizione(Function() descrizioni() = "scorso")
        ' da - a: dal mese scorso a questo
        Esegui(Sub() f.RadioButton2.Checked = True)
        ' In the range mode the list starts at the month the arrow moved to and runs through the
        ' current one.
        Condizione(Function() descrizioni() = "scorso,questo")
        ' Button6 pushes the end of the range one month ahead, bringing in next month's row.
        Esegui(Sub() f.Button6.PerformClick())
        Condizione(Function() descrizioni() = "scorso,questo,prossimo")
        Esegui(Sub() f.Button5.PerformClick())
        Esegui(Sub() f.Button1.PerformClick())
        ' After Button5 and Button1 the range covers the current month only, so both range boxes
        ' show the same text.
        Condizione(Function() descrizioni() = "questo")
        Assert.Equal(Esegui(Function() f.TextBox2.Text), Esegui(Function() f.TextBox4.Text))
        ' da - in poi
        Esegui(Sub() f.RadioButton3.Checked = True)
        ' The open-ended mode keeps every month from the start onward.
        Condizione(Function() descrizioni() = "questo,prossimo")
        Esegui(Sub() f.RadioButton1.Checked = True)
        Condizione(Function() descrizioni() = "questo")
    End Sub

    <Fact>
    Public Sub RicercaEAzzeramento()
        Dim lv = Scheda("t1")
        Dim f = Form
        ' Types the text, then sends Enter through the hosted TextBox's protected OnKeyDown via
        ' reflection, as a real key press would.
        Dim cerca = Sub(testo As String)
                        Esegui(Sub()
                                   f.ToolStripTextBox2.Text = testo
                                   Chiama(f.ToolStripTextBox2.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                               End Sub)
                    End Sub
        ' la casella si vede, larga quanto progettata e al suo posto nella barra,
        Esegui(Sub()
                   ' The hosted TextBox keeps its designed width of 100, and its left edge matches
                   ' the bounds of its toolbar item.
                   Assert.Equal(100, f.ToolStripTextBox2.TextBox.Width)
                   Assert.Equal(f.ToolStripTextBox2.Bounds.Left, f.ToolStripTextBox2.TextBox.Left)
                   ' e il pannello dei mesi al posto della sua voce
                   Assert.Equal(f.ToolStrip1.Items.OfType(Of ToolStripControlHost)().Single(Function(h) h.Control Is f.Panel1).Bounds.Left, f.Panel1.Left)
               End Sub)
        Movimento("conto", Now, "affitto", 0, 500)
        Movimento("conto", Now, "spesa dell'ultimo minuto", 0, 50)
        ' Rows with an apostrophe and a caret check that these characters in the search text still
        ' match literally.
        Movimento("conto", Now, "2^ rata IMU", 0, 80)
        Aggiorna()
        ' Uppercase FIT finds affitto, so matching ignores case.
        cerca("FIT")
        ' Exactly one non-Saldo row may remain, and it must be the affitto one.
        Attendi(lv, Function(r) r.Where(Function(x) Not x.StartsWith("Saldo")).Count() = 1 And r.Any(Function(x) x.Contains("affitto")))
        ' un apice nel testo cercato
        cerca("dell'ultimo")
        Attendi(lv, Function(r) r.Where(Function(x) Not x.StartsWith("Saldo")).Count() = 1 And r.Any(Function(x) x.Contains("dell'ultimo minuto | |50,00|")))
        ' un ^ nel testo cercato (in ogni scheda)
        cerca("2^ rata")
        Attendi(lv, Function(r) r.Where(Function(x) Not x.StartsWith("Saldo")).Count() = 1 And r.Any(Function(x) x.Contains("2^ rata IMU")))
        ' ToolStripButton8 clears the search: the hidden rows return and the box is emptied.
        Esegui(Sub() f.ToolStripButton8.PerformClick())
        Attendi(lv, Function(r) r.Any(Function(x) x.Contains("spesa")))
        Assert.Equal("", Esegui(Function() f.ToolStripTextBox2.Text))
        ' ordini: per ragione sociale, descrizione breve o testo; memo: per testo; rubrica: per ogni campo
        lv = Scheda("t8")
        Esegui(Sub()
                   EseguiSql("insert into ordinifornitori (data, ragionesociale, descbreve, testo, importo, evaso) values (?, ?, ?, ?, ?, ?)", Now.Date, "Rossi", "viti", "", 10, False)
                   EseguiSql("insert into ordinifornitori (data, ragionesociale, descbreve, testo, importo, evaso) values (?, ?, ?, ?, ?, ?)", Now.Date, "Bianchi", "bulloni 2^ scelta", "", 20, False)
                   EseguiSql("insert into memo (data, testo, avviso, attivo) values (?, ?, ?, ?)", Now.Date, "pagare la 2^ rata", 0, True)
                   EseguiSql("insert into memo (data, testo, avviso, attivo) values (?, ?, ?, ?)", Now.Date, "chiamare", 0, True)
                   ' This Rossi entry holds 2^ piano only in its nota column, and the Verdi entry
                   ' matches nothing.
                   EseguiSql("insert into rubrica (nome, indirizzo, tel, fax, email, sito, piva, nota, clifor) values (?, ?, ?, ?, ?, ?, ?, ?, ?)", "Rossi", "", "", "", "rossi@esempio.it", "", "", "sede al 2^ piano", "Fornitore")
                   EseguiSql("insert into rubrica (nome, indirizzo, tel, fax, email, sito, piva, nota, clifor) values (?, ?, ?, ?, ?, ?, ?, ?, ?)", "Verdi", "", "", "", "", "", "", "", "Cliente")
               End Sub)
        cerca("2^ scelta")
        ' Order lists carry no Saldo row, so the count is exactly the number of matching orders;
        ' only Bianchi's descbreve holds 2^ scelta.
        Attendi(lv, Function(r) r.Count = 1 AndAlso r(0).Contains("Bianchi"))
        Esegui(Sub() f.TabControl1.SelectedTab = f.t9)
        cerca("la 2^")
        ' The memo and address book lists are read through lv9 and lv10 directly, because lv still
        ' holds the list fetched for t8.
        Attendi(f.lv9, Function(r) r.Count = 1 AndAlso r(0).Contains("2^ rata"))
        Esegui(Sub() f.TabControl1.SelectedTab = f.t10)
        cerca("2^ piano")
        Attendi(f.lv10, Function(r) r.Count = 1 AndAlso r(0).StartsWith("Rossi"))
    End Sub

    <Fact>
    Public Sub CaselleAttivoEdEvaso()
        Dim lv = Scheda("t1")
        Movimento("conto", Now, "uno", 100, 0)
        Movimento("conto", Now, "due", 0, 30)
        Aggiorna()
        ' Reads the balance column (index 4) of the last non-Saldo row; 100 in and 30 out give
        ' 70,00.
        Dim saldo = Function() Righe(lv).Last(Function(r) Not r.StartsWith("Saldo")).Split("|"c)(4)
        Assert.Equal("70,00", saldo())
        ' fuori dalla colonna delle caselle il clic non cambia il database
        Mouse(lv, 100)
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "uno ").Checked = False)
        ' The database still says active after the uncheck made at x = 100.
        Assert.True(Esegui(Function() CBool(EseguiSql("select attivo from conto where descrizione=?", "uno")("attivo").value)))
        ' Reloads so the list's check state matches the database again before the counted click.
        Aggiorna()
        Mouse(lv, 5)
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "uno ").Checked = False)
        ' With uno inactive, only the outflow of 30 counts, giving -30,00.
        Condizione(Function() saldo() = "-30,00")
        Assert.False(Esegui(Function() CBool(EseguiSql("select attivo from conto where descrizione=?", "uno")("attivo").value)))
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "uno ").Checked = True)
        Condizione(Function() saldo() = "70,00")
        ' ordini: evaso
        lv = Scheda("t7")
        ' The pointer is moved over this tab's list as well before its boxes are toggled.
        Mouse(lv, 5)
        Esegui(Sub() EseguiSql("insert into ordiniclienti (id, data, ragionesociale, descbreve, testo, importo, evaso) values (40000, ?, ?, ?, ?, ?, ?)", Now.Date, "Rossi", "viti", "", 10, False))
        Aggiorna()
        Esegui(Sub() lv.Items(0).Checked = True)
        ' A select without a where clause reads the only row left after Scheda emptied the table.
        Condizione(Function() Esegui(Function() CBool(EseguiSql("select evaso from ordiniclienti")("evaso").value)))
        ' memo: attivo
        lv = Scheda("t9")
        Mouse(lv, 5)
        Esegui(Sub() EseguiSql("insert into memo (id, data, testo, avviso, attivo) values (40000, ?, ?, ?, ?)", Now.Date, "luce", 0, True))
        Aggiorna()
        Esegui(Sub() lv.Items(0).Checked = False)
        Condizione(Function() Esegui(Function() Not CBool(EseguiSql("select attivo from memo")("attivo").value)))
        ' An inactive memo is also drawn in color2.
        Condizione(Function() Esegui(Function() lv.Items(0).ForeColor = color2))
    End Sub

    <Fact>
    Public Sub EvidenziatoreETotali()
        Dim lv = Scheda("t1")
        Dim f = Form
        Movimento("conto", Now, "uno", 1234.5, 0)
        Movimento("conto", Now, "due", 0, 34.5)
        Aggiorna()
        Esegui(Sub()
                   lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "uno ").Selected = True
                   ' OnOpening is invoked directly, so the menu works out its state and totals for
                   ' the current selection without being shown.
                   Chiama(f.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs())
                   ' With one row selected, the highlighter entry is enabled.
                   Assert.True(f.EvidenziatoreToolStripMenuItem.Enabled)
                   f.EvidenziatoreToolStripMenuItem.PerformClick()
               End Sub)
        ' A tick of Timer1 reloads the list, so the new colour is read from fresh items.
        Scatta(f.Timer1)
        Assert.Equal(colorEvidenziatore, Esegui(Function() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "uno ").SubItems(1).BackColor))
        Esegui(Sub()
                   Assert.Equal("evidenziatore", EseguiSql("select colore from conto where descrizione=?", "uno")("colore").value)
                   For Each i As ListViewItem In lv.Items
                       ' Selects both movements; a Saldo row's first column starts with Saldo, so
                       ' such a row is left out.
                       i.Selected = Not i.Text.StartsWith("Saldo")
                   Next
                   Chiama(f.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs())
                   ' With two rows selected, the highlighter is disabled while the totals cover
                   ' both: 1234,50 in, 34,50 out, 1200,00 net, shown with dot thousands.
                   Assert.False(f.EvidenziatoreToolStripMenuItem.Enabled)
                   Assert.Equal("Totale entrate:1.234,50", f.EntrateToolStripMenuItem.Text)
                   Assert.Equal("Totale uscite:34,50", f.UsciteToolStripMenuItem.Text)
                   Assert.Equal("Totale:1.200,00", f.TotaleToolStripMenuItem.Text)
                   ' di nuovo: torna normale
                   lv.SelectedItems.Cast(Of ListViewItem).Where(Function(i) i.SubItems(1).Text <> "uno ").ToList().ForEach(Sub(i) i.Selected = False)
                   Chiama(f.ContextMenuStrip1, "OnOpening", New ComponentModel.CancelEventArgs())
                   f.EvidenziatoreToolStripMenuItem.PerformClick()
               End Sub)
        Condizione(Function() Esegui(Function() EseguiSql("select colore from conto where descrizione=?", "uno")("colore").value = "normale"))
    End Sub

    <Fact>
    Public Sub RimozioneConConferma()
        Dim lv = Scheda("t6")
        Dim f = Form
        Movimento("cassa", Now, "uno", 1, 0)
        Movimento("cassa", Now, "due", 2, 0)
        Aggiorna()
        ' Counts cassa rows on the window thread, reading the count from the first field.
        Dim conta = Function() Esegui(Function() CInt(EseguiSql("select count(*) from cassa").Fields(0).value))
        ' Canc senza righe selezionate non chiede nulla
        Esegui(Sub() Chiama(f, "OnKeyUp", New KeyEventArgs(Keys.Delete)))
        Assert.True(NessunMessaggio())
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "uno ").Selected = True)
        ' Lancia does not wait, because the confirmation box is modal and holds the window thread
        ' until Rispondi answers it.
        Lancia(Sub() Chiama(f, "OnKeyUp", New KeyEventArgs(Keys.Delete)))
        ' Rispondi returns the box text; answering No leaves both rows in place.
        Assert.Equal("Rimuovere gli elementi selezionati?", Rispondi(DialogResult.No))
        Assert.Equal(2, conta())
        ' uno is still selected, so the toolbar button asks again, and Yes deletes it.
        Lancia(Sub() f.ToolStripButton2.PerformClick())
        Rispondi(DialogResult.Yes)
        Attendi(lv, Function(r) Not r.Any(Function(x) x.Contains("uno")))
        Assert.Equal(1, conta())
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "due ").Selected = True)
        ' The context menu entry follows the same confirm-then-delete path for the remaining row.
        Lancia(Sub() f.EliminaToolStripMenuItem.PerformClick())
        Rispondi(DialogResult.Yes)
        Condizione(Function() conta() = 0)
    End Sub

    <Fact>
    Public Sub AggiornaEF5()
        Dim lv = Scheda("t1")
        Dim f = Form
        Movimento("conto", Now, "nuovo", 1, 0)
        ' Rows inserted behind the window's back appear only after a refresh, here first from
        ' ToolStripButton6 and then from F5 through the form's OnKeyUp.
        Esegui(Sub() f.ToolStripButton6.PerformClick())
        Attendi(lv, Function(r) r.Any(Function(x) x.Contains("nuovo")))
        Movimento("conto", Now, "altro", 1, 0)
        Esegui(Sub() Chiama(f, "OnKeyUp", New KeyEventArgs(Keys.F5)))
        Attendi(lv, Function(r) r.Any(Function(x) x.Contains("altro")))
    End Sub

    <Fact>
    Public Sub SecondoAvvioMostraIlPrimo()
        Dim f = Avvia()
        Esegui(Sub() f.Hide())
        ' A second instance is started with mono from the program folder; it has to exit by itself
        ' within 15 seconds while the first keeps running.
        Dim secondo = Process.Start(New ProcessStartInfo("mono", "Scadenziario.exe") With {.UseShellExecute = False, .WorkingDirectory = apppath})
        Assert.True(secondo.WaitForExit(15000))
        ' A Timer6 tick makes the hidden first window visible again.
        Scatta(f.Timer6)
        Assert.True(Esegui(Function() f.Visible))
    End Sub

    <Fact>
    Public Sub AvvisoMemoInScadenza()
        Dim lv = Scheda("t9")
        Dim f = Form
        Dim chiave = "HKCU\Software\FenriVel\Scadenziario\settings\attiva-scadenze"
        ' A memo due in 3 days with a notice of 5 days counts as due soon and is drawn in color4.
        Esegui(Sub() EseguiSql("insert into memo (data, testo, avviso, attivo) values (?, ?, ?, ?)", Now.Date.AddDays(3), "bollo", 5, True))
        Aggiorna()
        Esegui(Sub() Assert.Equal(color4, lv.Items(0).ForeColor))
        ' The balloon text is cleared first, so only text set by this Timer2 tick is seen.
        Esegui(Sub() f.NotifyIcon1.BalloonTipText = "")
        Scatta(f.Timer2)
        Assert.Equal("Sono presenti Memo in scadenza.", Esegui(Function() f.NotifyIcon1.BalloonTipText))
        Esegui(Sub() f.NotifyIcon1.BalloonTipText = "")
        ' With attiva-scadenze set to False the same tick leaves the balloon empty; the Finally
        ' block restores True so later tests still get warnings.
        CreateKey(chiave, "False")
        Try
            Scatta(f.Timer2)
            Assert.Equal("", Esegui(Function() f.NotifyIcon1.BalloonTipText))
        Finally
            CreateKey(chiave, "True")
        End Try
    End Sub

    ' gli ultimi test (ordine alfabetico) chiudono il programma
    <Fact>
    Public Sub Z1_BarraDelleApplicazioniEdEsci()
        Dim lv = Scheda("t1")
        Dim f = Form
        ' chiudere nasconde, il clic sull'icona mostra
        Esegui(Sub() f.Close())
        ' Close leaves the program running and only hides the window.
        Assert.False(Esegui(Function() f.Visible))
        Esegui(Sub() Chiama(f.NotifyIcon1, "OnClick", EventArgs.Empty))
        Assert.True(Esegui(Function() f.Visible))
        ' Lancia keeps the test from waiting on a window thread that is shutting down;
        ' ProgrammaVivo turns false once Main has returned.
        Lancia(Sub() f.EsciToolStripMenuItem1.PerformClick())
        Condizione(Function() Not ProgrammaVivo())
        ' uscendo, l'icona non resta nella barra
        Assert.False(f.NotifyIcon1.Visible)
        ' File > Esci
        f = Avvia()
        Lancia(Sub() f.EsciToolStripMenuItem.PerformClick())
        Condizione(Function() Not ProgrammaVivo())
        Assert.False(f.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub Z2_TerminalServerChiudeIlProgramma()
        Dim f = Avvia()
        Dim rdpclip = IO.Path.Combine(IO.Path.GetTempPath(), "rdpclip")
        ' A copy of sleep named rdpclip gives a running process with that name for 60 seconds. The
        ' program must end by itself within Condizione's 20 seconds and remove its tray icon.
        IO.File.Copy("/bin/sleep", rdpclip, True)
        Dim p = Process.Start(rdpclip, "60")
        Try
            Condizione(Function() Not ProgrammaVivo())
            Assert.False(f.NotifyIcon1.Visible)
        Finally
            ' The sleeping process is killed and reaped whether or not the program closed.
            p.Kill()
            p.WaitForExit()
        End Try
    End Sub

End Class
