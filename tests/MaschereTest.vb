Imports Scadenziario

''' <summary>
''' Exercises the dialogs reached from the main window: activation, the trial check and the add/edit
''' forms for movements, orders, memos and the address book. Each dialog is opened through Lancia,
''' because it is modal, and is found with Attendi(Of T), which polls OpenForms for a visible
''' instance. Its controls are filled and its button clicked inside Esegui, and Condizione then
''' polls the list until the saved row shows. The Programma collection makes these tests run one at
''' a time against the same program as FinestraTest.
''' </summary>
<Collection("Programma")>
<TestCaseOrderer("Scadenziario.Tests.Alfabetico", "Scadenziario.Tests")>
Public Class MaschereTest

    <Fact>
    Public Sub RegistrazioneRifiutaCodici()
        Dim f = Avvia()
        Lancia(Sub() f.AttivazioneSoftwareToolStripMenuItem.PerformClick())
        Dim r = Attendi(Of Registrazione)()
        ' Fills the name and code, ticks the dialog's Timer1 and reports whether Button6 is
        ' enabled. A one-word name or a 7-digit code keeps it off; a two-word name with 8 digits
        ' turns it on.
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
        ' Button6 is pressed through Lancia because it shows a message box; after the rejection,
        ' the reg-code key still reads the default None.
        Lancia(Sub() r.Button6.PerformClick())
        Assert.Equal("Codice di attivazione invalido!", Rispondi())
        Assert.Equal("None", ReadKey("HKCU\Software\FenriVel\Scadenziario\reg-code", "None"))
        ' Button5 is the same button Avvia uses to get past this dialog.
        Esegui(Sub() r.Button5.PerformClick())
    End Sub

    ' prova scaduta da 5 giorni e impostazioni cancellate: un nuovo avvio non ricomincia la prova
    <Fact>
    Public Sub RegistrazioneProvaNonRicomincia()
        Avvia()
        Dim segno = "HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileFindBandHook2"
        ' The current marker is kept so the Finally block can restore it.
        Dim prima = ReadKey(segno)
        ' The marker is the SHA1 of the whole OLE Automation day number of a date 20 days back
        ' followed by Scadenziario, wrapped in braces.
        Dim vecchio = "{" & SHA1(CInt(Now.Date.AddDays(-20).ToOADate) & "Scadenziario") & "}"
        CreateKey(segno, vecchio)
        ' Deleting the settings tree removes the keys the program keeps there, while the marker
        ' under its other path survives.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\FenriVel", False)
        ' con un altro nome il programma in prova non vede quello dei test gia' aperto
        IO.File.Copy(apppath & "Scadenziario.exe", apppath & "Prova.exe", True)
        IO.File.Copy(apppath & "Scadenziario.exe.config", apppath & "Prova.exe.config", True)
        Dim p = Process.Start(New ProcessStartInfo("mono", "Prova.exe") With {.UseShellExecute = False, .WorkingDirectory = apppath})
        Try
            ' Trialleft reappearing shows the new process got through the trial check; it must
            ' keep the old marker and leave 0 days.
            Condizione(Function() ReadKey("HKCU\Software\FenriVel\Scadenziario\Trialleft") <> "")
            Assert.Equal(vecchio, ReadKey(segno))
            Assert.Equal(0, GetDayLeft())
        Finally
            ' The copy is killed and the original marker put back, whatever the outcome.
            p.Kill()
            p.WaitForExit()
            CreateKey(segno, prima)
        End Try
    End Sub

    <Fact>
    Public Sub AggiungiEModificaMovimento()
        Dim lv = Scheda("t6")
        Dim f = Form
        Lancia(Sub() f.ToolStripButton1.PerformClick())
        Dim a = Attendi(Of Aggiungi)()
        Esegui(Sub()
                   a.TextBox1.Text = "l'affitto ^"
                   ' TextBox2 takes the inflow and TextBox3 the outflow; an empty outflow shows as
                   ' a blank column, and the balance equals the 1.234,50 inflow.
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
        ' Lancia again, as the click shows the error box; the dialog stays open for correction.
        Lancia(Sub() a.Button1.PerformClick())
        Assert.Equal("Importo non valido", Rispondi())
        Assert.True(Esegui(Function() a.Visible))
        Esegui(Sub()
                   a.TextBox3.Text = "34,50"
                   a.Button1.PerformClick()
               End Sub)
        ' The balance after the fix is 1234,50 - 34,50 = 1200,00.
        Condizione(Function() Righe(lv).Any(Function(x) x.Contains("spesa | |34,50|1.200,00")))
        ' modifica della riga selezionata
        Esegui(Sub() lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "spesa ").Selected = True)
        ' ToolStripButton3 opens the dialog filled from the selected row.
        Lancia(Sub() f.ToolStripButton3.PerformClick())
        a = Attendi(Of Aggiungi)()
        Assert.Equal("34,50", Esegui(Function() a.TextBox3.Text))
        Esegui(Sub()
                   a.TextBox1.Text = "spesa grande"
                   a.TextBox3.Text = "100"
                   a.Button1.PerformClick()
               End Sub)
        ' 1234,50 - 100 = 1134,50, and a count of two rows shows the edit replaced the row instead
        ' of adding one.
        Condizione(Function() Righe(lv).Any(Function(x) x.Contains("spesa grande | |100,00|1.134,50")))
        Assert.Equal(2, Righe(lv).Count)
    End Sub

    ''' <summary>
    ''' Moves the pointer to x before the double click, since the list acts on the last pointer
    ''' position; Lancia is used because the edit dialog is modal.
    ''' </summary>
    Private Shared Sub DoppioClic(ByVal lv As ListView, ByVal x As Integer)
        Mouse(lv, x)
        Lancia(Sub() Chiama(lv, "OnDoubleClick", EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub AggiungiEModificaOrdine()
        Dim lv = Scheda("t7")
        Dim f = Form
        Esegui(Sub()
                   EseguiSql("insert into rubrica (nome, indirizzo, tel, fax, email, sito, piva, nota, clifor) values (?, ?, ?, ?, ?, ?, ?, ?, ?)", "Verdi", "", "", "", "", "", "", "", "Cliente")
                   EseguiSql("insert into rubrica (nome, indirizzo, tel, fax, email, sito, piva, nota, clifor) values (?, ?, ?, ?, ?, ?, ?, ?, ?)", "Rossi", "", "", "", "", "", "", "", "Fornitore")
               End Sub)
        Lancia(Sub() f.ToolStripButton1.PerformClick())
        Dim o = Attendi(Of AggiungiOrdine)()
        ' On the customer orders tab the dialog is labelled Cliente and offers only address book
        ' entries marked Cliente, so Rossi is left out.
        Assert.Equal("Cliente", Esegui(Function() o.Label2.Text))
        Assert.Equal({"Verdi"}, Esegui(Function() o.ComboBox1.Items.Cast(Of String).ToArray()))
        Esegui(Sub()
                   o.ComboBox1.Text = "Verdi"
                   o.TextBox1.Text = "sedie"
                   o.TextBox2.Text = "dieci sedie"
                   o.TextBox3.Text = "250"
                   o.Button1.PerformClick()
               End Sub)
        Scatta(f.Timer1)
        ' One row holds the date, customer, short description and amount.
        Assert.Equal({FormatDateTime(Now.Date, DateFormat.ShortDate) & "|Verdi|sedie|250,00"}, Righe(lv))
        ' il doppio clic nella colonna delle caselle non apre nulla, piu' a destra apre la modifica
        Esegui(Sub() lv.Items(0).Selected = True)
        DoppioClic(lv, 5)
        ' A fixed pause is used, because nothing appears when the click is ignored.
        Threading.Thread.Sleep(500)
        Assert.Empty(Esegui(Function() Application.OpenForms.OfType(Of AggiungiOrdine).Where(Function(x) x.Visible).ToList()))
        DoppioClic(lv, 100)
        o = Attendi(Of AggiungiOrdine)()
        Assert.Equal("dieci sedie", Esegui(Function() o.TextBox2.Text))
        Esegui(Sub()
                   ' An amount with thousand dots is accepted, and editing leaves evaso false.
                   o.TextBox3.Text = "1.000,00"
                   o.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv)(0).EndsWith("|1.000,00"))
        Assert.False(Esegui(Function() CBool(EseguiSql("select evaso from ordiniclienti")("evaso").value)))
    End Sub

    <Fact>
    Public Sub AggiungiEModificaMemo()
        Dim lv = Scheda("t9")
        Dim f = Form
        Lancia(Sub() f.AggiungiToolStripMenuItem.PerformClick())
        Dim m = Attendi(Of AggiungiMemo)()
        Esegui(Sub()
                   m.TextBox1.Text = "rinnovare il bollo"
                   ' il numero scritto nella casella, non con le frecce
                   m.NumericUpDown1.Text = "3"
                   m.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv).Count = 1)
        Esegui(Sub() lv.Items(0).Selected = True)
        Lancia(Sub() f.ToolStripButton3.PerformClick())
        m = Attendi(Of AggiungiMemo)()
        ' Reading 3 back on edit shows that the typed value was saved.
        Assert.Equal(3D, Esegui(Function() m.NumericUpDown1.Value))
        Esegui(Sub()
                   m.TextBox1.Text = "bollo pagato"
                   m.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv)(0).EndsWith("|bollo pagato"))
        ' The edited memo keeps its active box checked.
        Assert.True(Esegui(Function() lv.Items(0).Checked))
    End Sub

    <Fact>
    Public Sub AggiungiEModificaRubrica()
        Dim lv = Scheda("t10")
        Dim f = Form
        Lancia(Sub() f.ToolStripButton1.PerformClick())
        Dim r = Attendi(Of AggiungiRubrica)()
        Esegui(Sub()
                   r.TextBox1.Text = "Bianchi srl"
                   r.TextBox2.Text = "via Roma 1"
                   r.TextBox3.Text = "011 123"
                   r.TextBox5.Text = "info@bianchi.it"
                   ' The piva typed in lowercase is listed in uppercase, and the empty fax and
                   ' sito fields show as empty columns.
                   r.TextBox7.Text = "it01234567890"
                   r.ComboBox1.Text = "Fornitore"
                   r.Button1.PerformClick()
               End Sub)
        Condizione(Function() Righe(lv).Count = 1)
        Assert.Equal("Bianchi srl|via Roma 1|011 123||info@bianchi.it||IT01234567890|Fornitore", Righe(lv)(0))
        Esegui(Sub() lv.Items(0).Selected = True)
        ' A double click past the box column opens the edit dialog, prefilled with the saved type
        ' Fornitore.
        DoppioClic(lv, 100)
        r = Attendi(Of AggiungiRubrica)()
        Assert.Equal("Fornitore", Esegui(Function() r.ComboBox1.Text))
        Esegui(Sub()
                   r.TextBox4.Text = "011 999"
                   r.Button1.PerformClick()
               End Sub)
        ' TextBox4 fills the fourth column, between the phone and the email.
        Condizione(Function() Righe(lv)(0) = "Bianchi srl|via Roma 1|011 123|011 999|info@bianchi.it||IT01234567890|Fornitore")
    End Sub

End Class
