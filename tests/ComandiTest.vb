Imports Scadenziario

''' <summary>
''' The class joins the "Programma" collection, so xUnit does not run it in parallel with other
''' classes in that collection. Its test order comes from the Alfabetico orderer in
''' Scadenziario.Tests.
''' </summary>
<Collection("Programma")>
<TestCaseOrderer("Scadenziario.Tests.Alfabetico", "Scadenziario.Tests")>
Public Class ComandiTest

    Private Const Chiave As String = "HKCU\Software\FenriVel\Scadenziario\"

    ''' <summary>
    ''' Inserts one active movement with ? placeholders, so a description containing quotes needs no
    ''' escaping. The time of day is dropped and uscita is 0. Through the ADODB stub, the Date is
    ''' stored as an OLE number and True is stored as 1.
    ''' </summary>
    Private Shared Sub Movimento(ByVal data As Date, ByVal descrizione As String, ByVal entrata As Double, Optional ByVal tabella As String = "conto")
        Esegui(Sub() EseguiSql("insert into " & tabella & " (data1, descrizione, entrata, uscita, attivo, colore) values (?, ?, ?, ?, ?, ?)", data.Date, descrizione, entrata, 0, True, "normale"))
    End Sub

    <Fact>
    Public Sub PreferenzeLetteDallaLista()
        Dim lv = Scheda("t1")
        Dim f = Form
        ' The current printer setting is saved so that the Finally block can put it back.
        Dim prima = ReadKey(Chiave & "settings\stampante", "")
        ' This is the first day of the current month: on the 17th, AddDays(-16) gives the 1st.
        ' Together with tomorrow's movement, the list then holds a past row and a future row.
        Movimento(Now.Date.AddDays(-Now.Day + 1), "inizio", 10)
        Movimento(Now.Date.AddDays(1), "domani", 5)
        Try
            ' With mostraoggi set to "True", the dialog is expected to open with CheckBox1
            ' checked.
            CreateKey(Chiave & "mostraoggi", "True")
            Lancia(Sub() f.PreferenzeToolStripMenuItem.PerformClick())
            Dim c = Attendi(Of Configurazione)()
            Assert.True(Esegui(Function() c.CheckBox1.Checked))
            Assert.Contains("PDF", Esegui(Function() c.ComboBox1.Items.Cast(Of String).ToList()))
            Esegui(Sub()
                       c.CheckBox1.Checked = False
                       c.CheckBox2.Checked = False
                       c.ComboBox1.Text = "PDF"
                       c.Button1.PerformClick()
                   End Sub)
            ' Timer1 is fired on each try until the "Saldo ad Oggi" row disappears, which shows
            ' that the unchecked box reached the list.
            Condizione(Function()
                           Scatta(f.Timer1)
                           Return Not Righe(lv).Any(Function(r) r.StartsWith("Saldo ad Oggi"))
                       End Function)
            ' CheckBox2 is saved as settings\attiva-scadenze, and its "False" value is checked
            ' when the dialog is reopened.
            Assert.Equal("False", ReadKey(Chiave & "settings\attiva-scadenze"))
            Assert.Equal("PDF", ReadKey(Chiave & "settings\stampante"))
            Lancia(Sub() f.PreferenzeToolStripMenuItem.PerformClick())
            c = Attendi(Of Configurazione)()
            Assert.False(Esegui(Function() c.CheckBox2.Checked))
            Esegui(Sub()
                       c.CheckBox1.Checked = True
                       c.CheckBox2.Checked = True
                       c.Button1.PerformClick()
                   End Sub)
            Condizione(Function()
                           Scatta(f.Timer1)
                           Return Righe(lv).Any(Function(r) r.StartsWith("Saldo ad Oggi"))
                       End Function)
        Finally
            ' The Finally block restores the three keys even when an assertion fails, so later
            ' tests see the usual settings.
            CreateKey(Chiave & "mostraoggi", "True")
            CreateKey(Chiave & "settings\attiva-scadenze", "True")
            CreateKey(Chiave & "settings\stampante", prima)
        End Try
    End Sub

    <Fact>
    Public Sub CompattaTieneIRighe()
        Dim lv = Scheda("t1")
        Dim f = Form
        Movimento(Now, "prima del compattamento", 10)
        Lancia(Sub() f.CompattaERipristinaDatabaseToolStripMenuItem.PerformClick())
        ' Compaction ends with a message box, and the test expects its text.
        Assert.Equal("Database compattato e ripristinato", Rispondi())
        ' The temporary copy must have been renamed over the database, leaving no .tmp file
        ' behind.
        Assert.False(IO.File.Exists(apppath & "scadenziario.tmp"))
        Movimento(Now, "dopo", 5)
        Aggiorna()
        ' The row written before compaction and the row written after it must both be in the list.
        Assert.Equal(2, Righe(lv).Where(Function(r) r.Contains("prima del compattamento") Or r.Contains("dopo")).Count())
    End Sub

    <Fact>
    Public Sub InformazioniSullaVersione()
        Dim f = Avvia()
        Lancia(Sub() f.InformazioniSuScadenziarioToolStripMenuItem.PerformClick())
        Dim a = Attendi(Of about)()
        Assert.Equal("Versione 2.01", Esegui(Function() a.Label2.Text))
        ' Registered stays false here, so the label shows the trial text.
        Assert.Equal("Versione di prova", Esegui(Function() a.Label3.Text))
        Esegui(Sub() a.Button1.PerformClick())
    End Sub

    <Fact>
    Public Sub CalcolatriceApreXcalc()
        Dim f = Avvia()
        Esegui(Sub() f.ToolStripButton5.PerformClick())
        ' Mono da' ai processi avviati da se' il percorso intero (/usr/bin/xcalc)
        Dim calcolatrice = Function() Process.GetProcesses().Where(Function(p) p.ProcessName.EndsWith("xcalc")).ToList()
        Try
            ' The test waits until a running xcalc process exists. The Finally block kills every
            ' matching process so that none outlive the test.
            Condizione(Function() calcolatrice().Any(Function(p) Not p.HasExited))
        Finally
            calcolatrice().ForEach(Sub(p) p.Kill())
        End Try
    End Sub

    <Fact>
    Public Sub StampaSuPdf()
        Dim lv = Scheda("t2")
        Dim f = Form
        Dim prima = ReadKey(Chiave & "settings\stampante", "")
        Dim cartella = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Counts the PDF files, giving 0 while the folder does not exist yet.
        Dim pdf = Function() If(IO.Directory.Exists(cartella), IO.Directory.GetFiles(cartella, "*.pdf").Length, 0)
        Movimento(Now, "bolletta della luce", 1234.5, "conto2")
        Movimento(Now, "canone", 7, "conto2")
        Aggiorna()
        CreateKey(Chiave & "settings\stampante", "PDF")
        Try
            Dim n = pdf()
            ' risposta No: non stampa
            Lancia(Sub() f.ToolStripButton4.PerformClick())
            ' Answering No prints nothing. The two movements fit on one page.
            Assert.StartsWith("Totale pagine: 1", Rispondi(DialogResult.No))
            ' la stampante A4, quando nelle preferenze non ce n'e' una
            CreateKey(Chiave & "A4", "PDF")
            CreateKey(Chiave & "settings\stampante", "")
            Lancia(Sub() f.ToolStripButton4.PerformClick())
            Rispondi(DialogResult.Yes)
            ' One new PDF is expected, with 60 passed as Condizione's limit.
            Condizione(Function() pdf() = n + 1, 60)
            DeleteKey(Chiave & "A4")
            CreateKey(Chiave & "settings\stampante", "PDF")
            ' solo la riga selezionata, con le colonne di un conto anche alla prima stampa
            Esegui(Sub() Array.Clear(CType(Campo(f, "allineamento"), String()), 0, 11))
            ' The list item's description carries a trailing space, so the match includes it.
            Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "bolletta della luce ").Selected = True)
            Lancia(Sub() f.ToolStripButton4.PerformClick())
            Rispondi(DialogResult.Yes)
            Condizione(Function() pdf() = n + 2, 60)
            Dim file = IO.Directory.GetFiles(cartella, "*.pdf").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last()
            ' Gives the newest PDF time to be fully written after it first appears.
            Threading.Thread.Sleep(1000)
            ' pdftotext with "-" writes the extracted text to standard output, which is read here.
            Dim testo = Process.Start(New ProcessStartInfo("pdftotext", """" & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
            Assert.Contains("Descrizione", testo)
            Assert.Contains("bolletta della luce", testo)
            Assert.Contains(FormatDateTime(Now.Date, DateFormat.ShortDate), testo)
            ' Only the selected row is printed, so the other movement must be missing.
            Assert.DoesNotContain("canone", testo)
        Finally
            DeleteKey(Chiave & "A4")
            CreateKey(Chiave & "settings\stampante", prima)
        End Try
    End Sub

End Class
