' Handles the main window's commands for a set of database-backed lists, one per tab.
' TabControl1_SelectedIndexChanged sets the shared tabella and lv, and the check-box, delete,
' highlight, totals and print code all act on that current table and list. Edits are built as SQL
' in the shared sql field and run through EseguiSql; the handlers then set refr instead of
' reloading the list themselves. The month buttons keep a start month (mese, anno) no later than
' an end month (mese2, anno2), and printing runs stampa, ImpostaStampa, then
' PrintDocument1_PrintPage and StampaItem, one page per call, resuming at pointer.
Imports System.Management
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub lv8_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv8.ItemCheck
        ' The check change is ignored unless the last mouse X was within 17 pixels of the list's
        ' left edge: X = 10 goes on, X = 40 exits.
        If lvpos > 17 Then Exit Sub
        If updating Then Exit Sub
        Dim id As Integer
        Dim val As Boolean
        ' ItemCheck fires before the box changes, so CurrentValue is the old state and the stored
        ' value is its negation: a box that was Checked writes False.
        val = Not (e.CurrentValue = CheckState.Checked)
        ' The Tag is converted to Integer, the type of the autonumber id.
        id = lv8.Items(e.Index).Tag
        ' A Tag of 0 writes nothing. An item with no Tag also converts to 0 and is skipped.
        If id = 0 Then Exit Sub
        ' The Boolean is concatenated as True or False, so id 5 unchecked gives "... set
        ' evaso=False where id=5". The statement is built in the shared sql field just before
        ' EseguiSql runs.
        sql = "update " & tabella & " set evaso=" & val & " where id=" & id
        EseguiSql("")
        ' Sets refr, the flag that almost every handler here raises after changing data or
        ' filters.
        refr = True
    End Sub

    Private Sub lv9_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv9.ItemCheck
        If lvpos > 17 Then Exit Sub
        If updating Then Exit Sub
        Dim id As Integer
        Dim val As Boolean
        val = Not (e.CurrentValue = CheckState.Checked)
        ' Same pattern as lv8_ItemCheck, but the toggle writes the attivo column, which
        ' Timer2_Tick uses to pick the memos it checks.
        id = lv9.Items(e.Index).Tag
        If id = 0 Then Exit Sub
        sql = "update " & tabella & " set attivo=" & val & " where id=" & id
        EseguiSql("")
        refr = True
    End Sub


    ''' <summary>
    ''' All the lists share lvpos, so the ItemCheck test uses the last X seen over whichever list
    ''' the mouse is on.
    ''' </summary>
    Private Sub lv1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv2.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv3.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv4.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv5.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv6.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv7.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv8.MouseMove
        lvpos = e.X
    End Sub

    Private Sub lv9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv9.MouseMove
        lvpos = e.X
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' tabella and lv are shared state. Every SQL handler, the Delete key, the context menu and
        ' printing act on whatever pair this sets. A tab whose name is not listed leaves both
        ' unchanged.
        Select Case TabControl1.SelectedTab.Name
            Case "t1"
                tabella = "conto"
                lv = lv1
            Case "t2"
                tabella = "conto2"
                lv = lv2
            Case "t3"
                tabella = "conto3"
                lv = lv3
            Case "t4"
                tabella = "conto4"
                lv = lv4
            Case "t5"
                tabella = "conto5"
                lv = lv5
            Case "t6"
                tabella = "cassa"
                lv = lv6
            Case "t7"
                tabella = "ordiniclienti"
                lv = lv7
            Case "t8"
                tabella = "ordinifornitori"
                lv = lv8
            Case "t9"
                tabella = "memo"
                lv = lv9
            Case "t10"
                tabella = "rubrica"
                lv = lv10
        End Select
        refr = True
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim dlg As New Configurazione
        dlg.ShowDialog()
        refr = True

    End Sub
    Private Sub HideTabPage(ByVal tp As TabPage)
        ' Removes the page only if it is shown, so hiding an already hidden page does nothing.
        If TabControl1.TabPages.Contains(tp) Then TabControl1.TabPages.Remove(tp)

    End Sub

    Private Sub ShowTabPage(ByVal tp As TabPage)
        ' With no index, the page goes after the last tab.
        ShowTabPage(tp, TabControl1.TabPages.Count)
    End Sub

    Private Sub ShowTabPage(ByVal tp As TabPage, ByVal index As Integer)
        ' A page that is already shown stays where it is and is not reselected.
        If TabControl1.TabPages.Contains(tp) Then Exit Sub
        InsertTabPage(tp, index)

    End Sub

    Private Sub InsertTabPage(ByVal tabpage As TabPage, ByVal index As Integer)
        ' Valid indexes are 0 to TabCount, where TabCount means append at the end.
        If index < 0 Or index > TabControl1.TabCount Then
            Throw New ArgumentException("Index out of Range.")
        End If

        TabControl1.TabPages.Add(tabpage)

        ' The page is added last and then swapped one place left at a time until it reaches index.
        ' With [A,B,C], inserting D at 1 gives [A,B,C,D], then [A,B,D,C], then [A,D,B,C].
        If index < TabControl1.TabCount - 1 Then
            While TabControl1.TabPages.IndexOf(tabpage) <> index
                SwapTabPages(tabpage, TabControl1.TabPages(TabControl1.TabPages.IndexOf(tabpage) - 1))
            End While
        End If

        ' The inserted page becomes the selected tab, which fires TabControl1_SelectedIndexChanged
        ' and switches tabella and lv.
        TabControl1.SelectedTab = tabpage
    End Sub

    Private Sub SwapTabPages(ByVal tp1 As TabPage, ByVal tp2 As TabPage)

        If Not TabControl1.TabPages.Contains(tp1) Or Not TabControl1.TabPages.Contains(tp2) Then
            Throw New ArgumentException("TabPages must be in the TabCotrols TabPageCollection.")

        End If

        ' Both indexes are read before either write. After the first assignment tp2 fills two
        ' slots, so a later IndexOf would no longer give tp1's original place.
        Dim index1 As Integer = TabControl1.TabPages.IndexOf(tp1)

        Dim index2 As Integer = TabControl1.TabPages.IndexOf(tp2)

        TabControl1.TabPages.Item(index1) = tp2
        TabControl1.TabPages.Item(index2) = tp1

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Brings back the t2 page at the end of the tab strip if it is hidden.
        ShowTabPage(t2)

    End Sub


    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F5 Then refr = True
        If e.KeyCode = Keys.Delete Then
            ' Delete removes the selected rows of the current list only. Unlike ToolStripButton2,
            ' it does not call Aggiorna afterwards.
            If lv.SelectedItems.Count > 0 Then
                Rimuovi()
            End If
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Only the stored value "False" turns the memo alerts off. A missing value defaults to
        ' "True".
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\settings\attiva-scadenze", "True") = "False" Then Exit Sub
        rs = EseguiSql("select * from memo where attivo=true")
        While Not rs.eof
            Dim data As Date
            data = rs("data").Value
            ' The alert starts avviso days before the memo date. A memo on day 10 with avviso 3
            ' gives an alert date of day 7, and any tick from day 7 onward shows the balloon.
            data = DateAdd(DateInterval.Day, 0 - rs("avviso").Value, data)
            Dim d1 As Integer
            Dim d2 As Integer
            ' Both are whole days: today is taken without the time of day, which the conversion
            ' from Double to Integer would round up to the next day in the afternoon.
            d1 = data.ToOADate
            d2 = Now.Date.ToOADate
            ' A balloon is shown for each memo that is due, so several due memos show it several
            ' times in one tick.
            If d2 >= d1 Then
                NotifyIcon1.BalloonTipText = "Sono presenti Memo in scadenza."
                NotifyIcon1.BalloonTipTitle = "Scadenziario"
                NotifyIcon1.ShowBalloonTip(10)
            End If
            rs.movenext()
        End While
        ' After the first tick, the timer repeats every 600000 ms, which is ten minutes.
        Timer2.Interval = 600000
    End Sub

    Private Sub aggiornamese(ByVal casella As Integer)
        Dim anno As Int16
        Dim mese As Integer
        Dim txt As TextBox
        ' Casella 1 is the start month in TextBox2. Any other value is the end month in TextBox4. A
        ' month outside 1 to 12 leaves the text unchanged.
        If casella = 1 Then
            txt = TextBox2
            mese = Me.mese
            anno = Me.anno
        Else
            txt = TextBox4
            mese = Me.mese2
            anno = Me.anno2
        End If

        ' For example, mese 5 shows "Mag " followed by the year.
        If mese = 1 Then txt.Text = "Gen " & anno
        If mese = 2 Then txt.Text = "Feb " & anno
        If mese = 3 Then txt.Text = "Mar " & anno
        If mese = 4 Then txt.Text = "Apr " & anno
        If mese = 5 Then txt.Text = "Mag " & anno
        If mese = 6 Then txt.Text = "Giu " & anno
        If mese = 7 Then txt.Text = "Lug " & anno
        If mese = 8 Then txt.Text = "Ago " & anno
        If mese = 9 Then txt.Text = "Set " & anno
        If mese = 10 Then txt.Text = "Ott " & anno
        If mese = 11 Then txt.Text = "Nov " & anno
        If mese = 12 Then txt.Text = "Dic " & anno

        AttivaCampiRicercaMese()

        ' This sets Globale.refr, written with its module name, unlike the unqualified refr used
        ' elsewhere in this file.
        Globale.refr = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Moves the end month back one, wrapping from January to December of the previous year.
        mese2 = mese2 - 1
        If mese2 = 0 Then
            mese2 = 12
            anno2 = anno2 - 1
        End If
        ' If the end month is now before the start month, the start month is pulled back to match.
        ' With both at month 3 of the same year, a click leaves both at month 2.
        If anno2 < anno Or (anno2 = anno And mese2 < mese) Then
            mese = mese2
            anno = anno2
            aggiornamese(1)
        End If

        aggiornamese(2)
    End Sub

    Private Function StartDateCalc() As Double
        Dim dtmp As Date
        ' The string is day/month/year, so it gives the first day of the start month only where
        ' the current culture reads the day first.
        dtmp = CDate("01/" & mese & "/" & anno)
        Return dtmp.ToOADate
    End Function

    Private Function EndDateCalc() As Double
        Dim dtmp As Date
        Dim mes As Integer
        ' Works from meseA and annoA, not from mese2 and anno2.
        mes = meseA
        Dim ann As Int16
        ann = annoA
        ' Takes the first day of the next month and subtracts one day to get the last day of this
        ' month. For meseA 12 this gives 1 January of the next year, minus one day, which is 31
        ' December. For meseA 2 it gives the 28th or 29th.
        mes = mes + 1
        If mes = 13 Then
            mes = 1
            ann = ann + 1
        End If
        dtmp = CDate("01/" & mes & "/" & ann)
        dtmp = DateAdd(DateInterval.Day, -1, dtmp)
        Return dtmp.ToOADate()
    End Function

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Runs only once per enable: the tick turns itself off. Form1_Paint turns it back on, so
        ' the toolbar menu is set up again after each repaint, once the timer interval has passed.
        Timer3.Enabled = False
        ' Passes the window handle and a point 10 pixels right of and 60 pixels below the form's
        ' top-left corner.
        ToolB.Menu_inizializza(Me.Handle.ToInt32, Me.Left + 10, Me.Top + 60)
    End Sub

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Timer3.Enabled = True
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Turns itself off, so the automatic update check runs at most once per session.
        Timer4.Enabled = False
        'controlla se eseguito oggi
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\LastUpdateCheck", "") = Now.Date.ToString Then Exit Sub
        'no allora esegue e memorizza la data di oggi
        CreateKey("HKCU\Software\FenriVel\Scadenziario\LastUpdateCheck", Now.Date.ToString)
        ' Today's date is stored before the check runs, so a check that fails or hangs is still
        ' not repeated on the same day.
        Global.Scadenziario.Update.checkUpdate("http://www.fenrivel.it/autoupdate", "Scadenziario", "2.01", regCode & " - " & appReg, "Ricerca Auto", True)
    End Sub

    Private Sub stampa()
        On Error GoTo error_
        Dim righeselezionate As Integer
        righeselezionate = lv.SelectedItems.Count
        ' With no rows selected, every row of the current list is printed.
        If righeselezionate = 0 Then righeselezionate = lv.Items.Count
        ' With 45 rows and 20 per page this gives Int(3.25) = 3. With exactly 40 it also gives 3,
        ' which matches PrintPage: after row 40 it still asks for a page, and that page holds only
        ' the header.
        totpag = Int(1 + righeselezionate / RighePerPagina)
        Dim risp As Integer
        risp = MsgBox("Totale pagine: " & totpag & vbCrLf & vbCrLf & "Procedere con la stampa?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Scadenziario")
        If risp = MsgBoxResult.No Then Exit Sub
        ' The A4 printer name is applied first. A non-empty settings\stampante value read after
        ' ImpostaStampa replaces it, so that one wins.
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\A4", "") <> "" Then PrintDocument1.PrinterSettings.PrinterName = ReadKey("HKCU\Software\FenriVel\Scadenziario\A4", "")
        PrintDocument1.DefaultPageSettings.Landscape = False
        ImpostaStampa()
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\settings\stampante", "") <> "" Then PrintDocument1.PrinterSettings.PrinterName = ReadKey("HKCU\Software\FenriVel\Scadenziario\settings\stampante", "")
        ' pointer and pag must be reset before Print, because each PrintPage call carries on from
        ' their values.
        pointer = 0
        pag = 0
        PrintDocument1.Print()
        Exit Sub
error_:
        ' Any error from the dialog through Print lands here and shows one message, without
        ' details.
        MsgBox("Impossibile effettuare la stampa", MsgBoxStyle.Critical, "Scadenziario")
        Exit Sub
    End Sub

    ''' <summary>
    ''' larghezza holds the column widths in print units. allineamento holds the alignment: l, c or r,
    ''' or h for a hidden column whose header is not drawn. A table not listed here keeps whatever
    ''' larghezza and allineamento held before.
    ''' </summary>
    Private Sub ImpostaStampa()
        ' In every listed layout the widths add up to 740: 80+450+70+70+70, 80+70+520+70, 80+660,
        ' and 170+360+70+70+70 with the hidden columns at 0. Matching is case-insensitive.
        Select Case LCase(tabella)
            Case "conto", "conto2", "conto3", "conto4", "conto5"
                larghezza(0) = 80 : allineamento(0) = "l"
                larghezza(1) = 450 : allineamento(1) = "l"
                larghezza(2) = 70 : allineamento(2) = "c"
                larghezza(3) = 70 : allineamento(3) = "r"
                larghezza(4) = 70 : allineamento(4) = "r"
            Case "cassa"
                larghezza(0) = 80 : allineamento(0) = "l"
                larghezza(1) = 450 : allineamento(1) = "l"
                larghezza(2) = 70 : allineamento(2) = "c"
                larghezza(3) = 70 : allineamento(3) = "r"
                larghezza(4) = 70 : allineamento(4) = "r"
            Case "ordiniclienti"
                larghezza(0) = 80 : allineamento(0) = "l"
                larghezza(1) = 70 : allineamento(1) = "l"
                larghezza(2) = 520 : allineamento(2) = "l"
                larghezza(3) = 70 : allineamento(3) = "r"
            Case "ordinifornitori"
                larghezza(0) = 80 : allineamento(0) = "l"
                larghezza(1) = 70 : allineamento(1) = "l"
                larghezza(2) = 520 : allineamento(2) = "l"
                larghezza(3) = 70 : allineamento(3) = "r"
            Case "memo"
                larghezza(0) = 80 : allineamento(0) = "l"
                larghezza(1) = 660 : allineamento(1) = "l"
            Case "rubrica"
                larghezza(0) = 170 : allineamento(0) = "l"
                larghezza(1) = 360 : allineamento(1) = "l"
                larghezza(2) = 70 : allineamento(2) = "l"
                larghezza(3) = 70 : allineamento(3) = "l"
                larghezza(4) = 70 : allineamento(4) = "l"
                larghezza(5) = 0 : allineamento(5) = "h"
                larghezza(6) = 0 : allineamento(6) = "h"
                larghezza(7) = 0 : allineamento(7) = "h"
        End Select
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' righe counts the rows on this page only, while pointer counts rows over the whole print
        ' job.
        Margineleft = 30
        righe = 0
        pag = pag + 1
        Dim altezzaTabella As Integer
        Dim f As Font
        f = New Font("Arial", 10, FontStyle.Bold)
        Dim p As New Pen(Color.Black, 1)
        altezzaTabella = 25
        'intestazione
        b = 0
        ' Each header cell gets a line on its left edge and its title centred in width larghezza(i). b
        ' ends as the total table width.
        For i = 0 To lv.Columns.Count - 1
            ev.Graphics.DrawLine(p, Margineleft + b, Marginetop, Margineleft + b, Marginetop + altezzaTabella)
            If allineamento(i) <> "h" Then ev.Graphics.DrawString(lv.Columns(i).Text, f, New SolidBrush(Color.Black), Margineleft + b + (larghezza(i) / 2) - ev.Graphics.MeasureString(lv.Columns(i).Text, f).Width / 2, Marginetop + (altezzaTabella / 2) - ev.Graphics.MeasureString(lv.Columns(i).Text, f).Height / 2)
            b = b + larghezza(i)
        Next
        ' Top, bottom and right borders of the header use the total width b.
        ev.Graphics.DrawLine(p, Margineleft, Marginetop, Margineleft + b, Marginetop)
        ev.Graphics.DrawLine(p, Margineleft, Marginetop + altezzaTabella, Margineleft + b, Marginetop + altezzaTabella)
        ev.Graphics.DrawLine(p, Margineleft + b, Marginetop, Margineleft + b, Marginetop + altezzaTabella)

        'ciclo con items
        vpos = 30
        If lv.SelectedItems.Count > 0 Then
            While pointer < lv.SelectedItems.Count
                StampaItem(lv.SelectedItems(pointer), ev)
                pointer = pointer + 1
                righe = righe + 1
                ' Once the row count reaches RighePerPagina, the event asks for another page, and
                ' printing picks up at pointer.
                If righe >= RighePerPagina Then ev.HasMorePages = True : Exit While
            End While
        Else
            ' Same paging as the selected-rows branch. When the last row is reached first,
            ' HasMorePages stays False and the job ends.
            While pointer < lv.Items.Count
                StampaItem(lv.Items(pointer), ev)
                pointer = pointer + 1
                righe = righe + 1
                If righe >= RighePerPagina Then ev.HasMorePages = True : Exit While
            End While
        End If

        ' After a -90 degree rotation, a point (x, y) is drawn at (y, -x), so (-1100, 792) becomes
        ' (792, 1100). The line runs upwards along the right side of the page. The rows are drawn
        ' before this, so they are not rotated.
        ev.Graphics.RotateTransform(-90)
        ev.Graphics.DrawString("Scadenziario ver:2.01 - concesso in licenza a: " & appReg, font2, New SolidBrush(Color.LightGray), -1100, 792)
    End Sub

    Private Sub StampaItem(ByVal itm As ListViewItem, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim i, margineTesto As Integer
        ' righe is not yet incremented for this row, so the third row on a page (righe 2) with
        ' interlinea 20 sits at vpos 70.
        vpos = 30 + interlinea * righe
        margineTesto = 5
        Dim p1 As New Pen(Color.DarkGray, 1)
        Dim testo As String
        Dim tpos As Integer
        tpos = 0
        ' The first column is always drawn left-aligned in black, whatever allineamento(0) says.
        ev.Graphics.DrawString(itm.Text, font1, New SolidBrush(Color.Black), Margineleft + margineTesto, Marginetop + vpos)
        ' Each separator line is one row tall and ends 16 units below the top of the row's text.
        ev.Graphics.DrawLine(p1, Margineleft + tpos, Marginetop + vpos + 16 - interlinea, Margineleft + tpos, Marginetop + vpos + 16)
        For i = 1 To itm.SubItems.Count - 1
            testo = itm.SubItems(i).Text
            ' tpos is the sum of larghezza(0) to larghezza(i-1), which is the left edge of column i.
            tpos = tpos + larghezza(i - 1)
            ' Sub-item text uses that sub-item's ForeColor. A column marked "h" draws no text,
            ' only its left separator.
            If allineamento(i) = "l" Then ev.Graphics.DrawString(testo, font1, New SolidBrush(itm.SubItems(i).ForeColor), Margineleft + tpos + margineTesto, Marginetop + vpos)
            If allineamento(i) = "c" Then ev.Graphics.DrawString(testo, font1, New SolidBrush(itm.SubItems(i).ForeColor), Margineleft + tpos + (larghezza(i) / 2) - ev.Graphics.MeasureString(testo, font1).Width / 2, Marginetop + vpos)
            If allineamento(i) = "r" Then ev.Graphics.DrawString(testo, font1, New SolidBrush(itm.SubItems(i).ForeColor), Margineleft + tpos + larghezza(i) - ev.Graphics.MeasureString(testo, font1).Width - margineTesto, Marginetop + vpos)
            ev.Graphics.DrawLine(p1, Margineleft + tpos, Marginetop + vpos + 16 - interlinea, Margineleft + tpos, Marginetop + vpos + 16)
        Next
        ' When the For loop ends, i is one past its last value, so larghezza(i - 1) is the width
        ' of the last column and tpos becomes the right edge. With 5 sub-items the loop stops at i
        ' = 5 and adds larghezza(4). With a single item the loop never runs, i stays 1 and
        ' larghezza(0) is added.
        tpos = tpos + larghezza(i - 1)
        ev.Graphics.DrawLine(p1, Margineleft + tpos, Marginetop + vpos + 16 - interlinea, Margineleft + tpos, Marginetop + vpos + 16)
        ev.Graphics.DrawLine(p1, Margineleft, Marginetop + vpos + 16, Margineleft + tpos, Marginetop + vpos + 16)
    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        'controllo presenza terminale server
        If IsRunning("rdpclip") Then osexit = True : Application.Exit()
    End Sub

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        'controllo multiutenza
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\popup", "") <> "" Then DeleteKey("HKCU\Software\FenriVel\Scadenziario\popup") : mostra()
    End Sub

    Private Sub SkinButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        refr = True
    End Sub

    Private Sub PreferenzeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferenzeToolStripMenuItem.Click
        Dim dlg As New Configurazione
        ' refr is set only after the modal dialog closes. MenuItem8_Click does the same, but it
        ' has no Handles clause.
        dlg.ShowDialog()
        refr = True
    End Sub

    Private Sub CompattaERipristinaDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompattaERipristinaDatabaseToolStripMenuItem.Click
        CompattaDB()
    End Sub

    Private Sub InformazioniSuScadenziarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioniSuScadenziarioToolStripMenuItem.Click
        Dim licence As New about
        licence.ShowDialog()
    End Sub

    Private Sub AttivazioneSoftwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttivazioneSoftwareToolStripMenuItem.Click
        Dim r As New Registrazione
        r.ShowDialog()
    End Sub

    Private Sub SegnalaBugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SegnalaBugToolStripMenuItem.Click
        Dim segnala As New SegnalaBug
        segnala.ShowDialog()
    End Sub

    Private Sub CercaAggiornamentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CercaAggiornamentiToolStripMenuItem.Click
        ' Turning Timer4 off stops the automatic check from also running in this session if it has
        ' not fired yet.
        Timer4.Enabled = False
        Global.Scadenziario.Update.checkUpdate("http://www.fenrivel.it/autoupdate", "Scadenziario", "2.01", regCode & " - " & appReg, "Ricerca Manuale", False)
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        esci()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        inserisci()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Unlike the Delete key and the Elimina menu item, this button also calls Aggiorna
        ' straight after removing.
        Rimuovi()
        Aggiorna()

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Modifica()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        stampa()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Any failure to start the calculator is ignored silently.
        On Error Resume Next
        Shell("calc.exe", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' Clears the search text before refreshing, so the list reloads without that filter.
        ToolStripTextBox2.Text = ""
        refr = True
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        refr = True

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        mese2 = mese2 - 1
        If mese2 = 0 Then
            mese2 = 12
            anno2 = anno2 - 1
        End If
        If anno2 < anno Or (anno2 = anno And mese2 < mese) Then
            mese = mese2
            anno = anno2
            aggiornamese(1)
        End If

        aggiornamese(2)
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moving the start earlier can never pass the end month, so no check is needed here. The
        ' same holds for Button6 moving the end later.
        mese = mese - 1
        If mese = 0 Then
            mese = 12
            anno = anno - 1
        End If
        aggiornamese(1)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        mese2 = mese2 + 1
        If mese2 = 13 Then
            mese2 = 1
            anno2 = anno2 + 1
        End If
        aggiornamese(2)
    End Sub

    ''' <summary>
    ''' Moves the start month forward one, wrapping from December to January of the next year. If
    ''' that passes the end month, the end month is pushed forward to match, so the start is never
    ''' after the end.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        mese = mese + 1
        If mese = 13 Then
            mese = 1
            anno = anno + 1
        End If
        If anno > anno2 Or (anno2 = anno And mese > mese2) Then
            mese2 = mese
            anno2 = anno
            aggiornamese(2)
        End If
        aggiornamese(1)
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        refr = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        refr = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        refr = True
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        refr = True
    End Sub

    Private Sub ToolStripTextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBox2.KeyDown

        If e.KeyCode = Keys.Enter Then refr = True


    End Sub

    Private Sub AggiungiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiToolStripMenuItem.Click
        inserisci()
    End Sub

    Private Sub EliminaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaToolStripMenuItem.Click
        Rimuovi()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' Highlighting is offered only when exactly one row is selected, which is what
        ' EvidenziatoreToolStripMenuItem_Click needs for SelectedItems(0).
        EvidenziatoreToolStripMenuItem.Enabled = lv.SelectedItems.Count = 1
        ' From here on, a failing conversion or lookup moves straight to the next statement. imp
        ' and val are set to 0 before each read, so a failed read adds 0 to the totals.
        On Error Resume Next
        Dim totaleE, imp As Single, val As Single
        Dim totaleU As Single
        imp = 0
        val = 0
        totaleE = 0
        totaleU = 0
        For i As Integer = 0 To lv.SelectedItems.Count
            imp = 0
            ' Multiplying by 1 forces the text to a number. Selected rows with 100 in column 2 and
            ' 30 in column 3 give entrate 100, uscite 30 and totale 70, formatted with two
            ' decimals.
            imp = lv.SelectedItems(i).SubItems(2).Text * 1
            val = 0
            val = lv.SelectedItems(i).SubItems(3).Text * 1
            totaleE += imp
            totaleU += val
        Next
        EntrateToolStripMenuItem.Text = "Totale entrate:" & FormatNumber(totaleE, 2)
        UsciteToolStripMenuItem.Text = "Totale uscite:" & FormatNumber(totaleU, 2)
        TotaleToolStripMenuItem.Text = "Totale:" & FormatNumber(totaleE - totaleU, 2)
    End Sub

    Private Sub EvidenziatoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvidenziatoreToolStripMenuItem.Click
        If updating Then Exit Sub
        Dim id As Integer
        id = lv.SelectedItems(0).Tag
        If id <> 0 Then
            ' The IIF swaps colore: any value other than ^normale^ becomes ^normale^, and
            ' ^normale^ becomes ^evidenziatore^. So repeated clicks toggle between the two.
            sql = "update " & tabella & " set colore= IIF(colore<>^normale^,^normale^,^evidenziatore^) where id=" & id
            EseguiSql("")
            refr = True
        End If

    End Sub

End Class
