Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of the database table shown by the current tab. Every refresh routine pastes it
    ''' directly into SQL text, and Aggiorna, Modifica and inserisci use it to choose the layout and
    ''' the editing form. The names tested are conto, conto2 to conto5, cassa, ordiniclienti,
    ''' ordinifornitori, memo and rubrica.
    ''' </summary>
    Private tabella As String
    ''' <summary>
    ''' List view of the current tab. Form1_Load sets it together with tabella, and each refresh
    ''' routine clears and refills whichever list it points to.
    ''' </summary>
    Private lv As System.Windows.Forms.ListView

    ''' <summary>
    ''' Builds a running balance. The opening value is income minus expense over active rows dated
    ''' before the period; then each active row in the period adds field 3 and subtracts field 4.
    ''' Example: with an opening of 100, an active row with 50 in field 3 shows 150, and a following
    ''' inactive row with 30 in field 4 is drawn in color2 and still shows 150.
    ''' </summary>
    Private Sub AggiornaConti()
        Dim colore As System.Drawing.Color
        Dim dare, avere As Single
        Dim mostraoggi As Boolean
        Dim attivo As Boolean
        Dim totale As Single = 0
        Dim data As Date
        Dim oggi As Date
        Dim oadata, oaoggi As Double
        Dim evidenziato As Boolean
        Dim oggettolista As ListViewItem

        Application.DoEvents()
        ' While updating is True the ItemCheck handlers return early, so setting Checked on the
        ' new items below does not write back to the database.
        updating = True

        lv.Font = Font

        ' With Resume Next a failing line is skipped. For instance, when no active row precedes
        ' the period the sum comes back null, the conversion to Single fails and totale stays 0.
        On Error Resume Next
        sql = "select sum(entrata)-sum(uscita) from " & tabella & " where attivo=true and data1<" & StartDateCalc()
        rs = EseguiSql("")
        totale = rs.Fields(0).Value
        ' TROVA LE AVERE E LE DARE
        sql = "select * from " & tabella & " where data1>=" & StartDateCalc() & " and data1<=" & EndDateCalc() & " order by data1"
        'in caso che sia stato inserito del testo nella ricerca di testo va a cercare la stringa
        If Trim(ToolStripTextBox2.Text) <> "" Then
            ' The text filter is spliced in just before order by. The pattern, wrapped in % on
            ' both sides, goes to EseguiSql as the value for the single ? placeholder.
            sql = Replace(sql, "order", " and descrizione like ? order")
            rs = EseguiSql("", "%" & ToolStripTextBox2.Text & "%")
        Else
            rs = EseguiSql("")
        End If
        lv.Items.Clear()

        ' The setting is stored as text and defaults to True. It is cleared once the marker row is
        ' added, so at most one Saldo ad Oggi row appears per refresh.
        mostraoggi = CBool(ReadKey("HKCU\Software\FenriVel\Scadenziario\mostraoggi", "True"))

        Do While rs.EOF = False

            ' Fields are read by position: 0 id, 1 date, 2 description, 3 and 4 the two amounts, 5
            ' active flag, 6 highlight marker. The table's column order must match.
            data = rs.Fields(1).Value
            oggi = Now.Date
            oadata = data.ToOADate
            oaoggi = oggi.ToOADate
            dare = rs.Fields(3).Value
            avere = rs.Fields(4).Value

            If oadata > oaoggi Then 'saldo futuro
                colore = color3
            Else
                colore = color1 ' saldo passato
            End If

            ' mostro stampa saldo ad oggi
            If mostraoggi And DateDiff(DateInterval.Day, data, Now.Date) < 0 Then
                mostraoggi = False
                ' inserisco scritta con saldo ad oggi
                oggettolista = lv.Items.Add("Saldo ad Oggi:")
                oggettolista.Font = New Font("Arial", 9, FontStyle.Bold)
                oggettolista.BackColor = color6
                oggettolista.ForeColor = color5
                oggettolista.UseItemStyleForSubItems = False
                ' Tag 0 makes the ItemCheck handlers skip this row, since they act only when the
                ' id read from Tag is non-zero.
                oggettolista.Tag = "0"
                oggettolista.Checked = False
                oggettolista.SubItems.Add("").BackColor = color6
                oggettolista.SubItems.Add("").BackColor = color6
                oggettolista.SubItems.Add("").BackColor = color6
                oggettolista.SubItems.Add(FormatNumber(totale, 2)).ForeColor = color5
                oggettolista.SubItems(4).Font = New Font("Arial", 9, FontStyle.Bold)
                oggettolista.SubItems(4).BackColor = color6

            End If

            attivo = rs.Fields(5).Value
            If attivo Then
                totale = totale + dare - avere
            Else
                colore = color2
            End If

            ' mette caselle di scaditura
            oggettolista = lv.Items.Add(FormatDateTime(data, DateFormat.ShortDate))
            oggettolista.ForeColor = colore
            evidenziato = rs.Fields(6).Value = "evidenziatore"
            oggettolista.UseItemStyleForSubItems = False
            oggettolista.Tag = rs.Fields(0).Value
            oggettolista.Checked = attivo
            oggettolista.SubItems.Add(rs.Fields(2).Value & " ").ForeColor = colore
            If dare > 0 Then
                oggettolista.SubItems.Add(FormatNumber(dare, 2)).ForeColor = colore
            Else
                ' A blank sub-item keeps the following columns aligned when the amount is zero or
                ' negative.
                oggettolista.SubItems.Add(" ")
            End If
            If avere > 0 Then
                oggettolista.SubItems.Add(FormatNumber(avere, 2)).ForeColor = colore
            Else
                oggettolista.SubItems.Add(" ")
            End If
            ' color4 applies only to the balance cell, because colore is recomputed at the top of
            ' the next row.
            If totale <= 0 Then
                colore = color4
            End If
            oggettolista.SubItems.Add(FormatNumber(totale, 2)).ForeColor = colore
            If evidenziato Then
                oggettolista.BackColor = colorEvidenziatore
                oggettolista.SubItems(1).BackColor = colorEvidenziatore
                oggettolista.SubItems(2).BackColor = colorEvidenziatore
                oggettolista.SubItems(3).BackColor = colorEvidenziatore
                oggettolista.SubItems(4).BackColor = colorEvidenziatore
            End If
            rs.movenext()
        Loop
        updating = False
    End Sub

    ''' <summary>
    ''' Lists the orders dated within the period, with no running total. The same search pattern is
    ''' passed three times, one for each ? in ricerca, and each row's checkbox mirrors its evaso
    ''' column.
    ''' </summary>
    Private Sub Aggiornaordini()
        Dim colore As System.Drawing.Color
        Dim ricerca As String
        Dim cercato As String
        Dim data As Date
        Dim oggi As Date
        Dim oadata, oaoggi As Double

        Dim oggettolista As ListViewItem


        updating = True

        sql = "select * from " & tabella & " where data>=" & StartDateCalc() & " and data<=" & EndDateCalc() & " order by data"
        ricerca = " and (ragionesociale like ? or descbreve like ? or testo like ?)"
        cercato = "%" & ToolStripTextBox2.Text & "%"
        If Trim(ToolStripTextBox2.Text) <> "" Then
            sql = Replace(sql, "order", ricerca & " order")
            rs = EseguiSql("", cercato, cercato, cercato)
        Else
            rs = EseguiSql("")
        End If
        lv.Items.Clear()
        Do While Not rs.eof

            data = rs("data").value
            oggi = Now.Date
            oadata = data.ToOADate
            oaoggi = oggi.ToOADate

            If oadata > oaoggi Then 'saldo futuro
                colore = color3
            Else
                colore = color1 ' saldo passato
            End If
            ' mette caselle di scaditura
            oggettolista = lv.Items.Add(FormatDateTime(rs("data").value, DateFormat.ShortDate))
            oggettolista.ForeColor = colore
            oggettolista.UseItemStyleForSubItems = False
            oggettolista.Tag = rs("id").Value
            oggettolista.Checked = rs("evaso").value
            oggettolista.SubItems.Add(rs("ragionesociale").value).ForeColor = colore
            oggettolista.SubItems.Add(rs("descbreve").value).ForeColor = colore
            oggettolista.SubItems.Add(FormatNumber(rs("importo").value, 2)).ForeColor = colore
            rs.movenext()
        Loop
        updating = False
    End Sub

    ''' <summary>
    ''' The reminder date is the due date moved back by the row's avviso days: a row due on the 20th
    ''' with avviso 5 gives the 15th. From that day on, the day itself included, the row turns
    ''' color4; an inactive row is color2 whatever its date.
    ''' </summary>
    Private Sub AggiornaMemo()
        Dim colore As System.Drawing.Color
        Dim ricerca As String
        Dim data As Date
        Dim oggi As Date
        Dim oadata, oaoggi As Double

        Dim oggettolista As ListViewItem
        Dim avviso As Date

        updating = True

        sql = "select * from " & tabella & " where data>=" & StartDateCalc() & " and data<=" & EndDateCalc() & " order by data"
        ricerca = " and testo like ?"
        If Trim(ToolStripTextBox2.Text) <> "" Then
            sql = Replace(sql, "order", ricerca & " order")
            rs = EseguiSql("", "%" & ToolStripTextBox2.Text & "%")
        Else
            rs = EseguiSql("")
        End If
        lv.Items.Clear()
        Do While Not rs.eof

            data = rs("data").value
            avviso = DateAdd(DateInterval.Day, 0 - rs("avviso").value, data)
            oggi = Now.Date
            oadata = avviso.ToOADate
            oaoggi = oggi.ToOADate

            If oadata > oaoggi Then
                colore = color1
            Else
                colore = color4
            End If

            If rs("attivo").value <> "True" Then
                colore = color2
            End If

            ' mette caselle di scaditura
            oggettolista = lv.Items.Add(FormatDateTime(rs("data").value, DateFormat.ShortDate))
            oggettolista.Checked = rs("attivo").value
            oggettolista.ForeColor = colore
            oggettolista.UseItemStyleForSubItems = False
            oggettolista.Tag = rs("id").Value
            oggettolista.SubItems.Add(rs("testo").value).ForeColor = colore
            rs.movenext()
        Loop
        updating = False
    End Sub

End Class
