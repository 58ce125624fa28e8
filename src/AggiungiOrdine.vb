''' <summary>
''' Edits one order row: date, customer or supplier name, short description, text and amount. Load
''' always fills the name list from rubrica rows whose clifor equals the caller-set clifor, sorted
''' by name; with modifica True it then loads the row whose id is the Tag of lv's first selected
''' item. Saving validates the amount, updates that id or inserts an order with evaso False, then
''' sets refr and closes.
''' </summary>
Public Class AggiungiOrdine

    Public lv As System.Windows.Forms.ListView
    Public tabella As String
    Public modifica As Boolean = False
    Public clifor As String
    Private id As Object

    Private Sub AggiungiOrdine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' clienti o fornitori della rubrica
        Label2.Text = clifor
        rs = EseguiSql("select nome from rubrica where clifor=? order by nome", clifor)
        While Not rs.eof
            ComboBox1.Items.Add(rs("nome").value)
            rs.movenext()
        End While
        If modifica = False Then
            Exit Sub
        End If
        ' carica l'ordine selezionato
        id = lv.SelectedItems(0).Tag
        rs = EseguiSql("select * from " & tabella & " where id=?", id)
        DateTimePicker1.Value = rs("data").value
        ComboBox1.Text = rs("ragionesociale").value
        TextBox1.Text = rs("descbreve").value
        TextBox2.Text = rs("testo").value
        TextBox3.Text = FormatNumber(rs("importo").value, 2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim importo As Double
        If Not LeggiImporto(TextBox3.Text, importo) Then
            MsgBox("Importo non valido", MsgBoxStyle.Exclamation, "Scadenziario")
            Exit Sub
        End If
        If modifica Then
            ' The name comes from ComboBox1.Text, the text shown, rather than from the selected
            ' index.
            EseguiSql("update " & tabella & " set data=?, ragionesociale=?, descbreve=?, testo=?, importo=? where id=?", DateTimePicker1.Value.Date, ComboBox1.Text, TextBox1.Text, TextBox2.Text, importo, id)
        Else
            ' New orders start with evaso False, the column that Form1's lv8 checkbox toggles.
            EseguiSql("insert into " & tabella & " (data, ragionesociale, descbreve, testo, importo, evaso) values (?, ?, ?, ?, ?, ?)", DateTimePicker1.Value.Date, ComboBox1.Text, TextBox1.Text, TextBox2.Text, importo, False)
        End If
        refr = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
