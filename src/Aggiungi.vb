''' <summary>
''' Edits one row of a movement table (date, description, income, expense); the caller sets tabella
''' and lv, and modifica chooses update over insert. With modifica True, Load reads the row whose id
''' is the Tag of lv's first selected item and keeps that id for the update. Saving parses both
''' amounts, writes the row, sets the shared refr flag and closes; Button2 closes without saving.
''' </summary>
Public Class Aggiungi

    Public lv As System.Windows.Forms.ListView
    Public tabella As String
    Public modifica As Boolean = False
    Private id As Object

    Private Sub Aggiungi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If modifica = False Then
            Exit Sub
        End If
        ' carica il movimento selezionato
        id = lv.SelectedItems(0).Tag
        rs = EseguiSql("select * from " & tabella & " where id=?", id)
        DateTimePicker1.Value = rs("data1").value
        TextBox1.Text = rs("descrizione").value
        TextBox2.Text = FormatNumber(rs("entrata").value, 2)
        TextBox3.Text = FormatNumber(rs("uscita").value, 2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim entrata, uscita As Double
        ' Or, not OrElse, so both amounts are parsed even after the first fails; either failure
        ' stops the save with nothing written.
        If Not LeggiImporto(TextBox2.Text, entrata) Or Not LeggiImporto(TextBox3.Text, uscita) Then
            MsgBox("Importo non valido", MsgBoxStyle.Exclamation, "Scadenziario")
            Exit Sub
        End If
        If modifica Then
            EseguiSql("update " & tabella & " set data1=?, descrizione=?, entrata=?, uscita=? where id=?", DateTimePicker1.Value.Date, TextBox1.Text, entrata, uscita, id)
        Else
            EseguiSql("insert into " & tabella & " (data1, descrizione, entrata, uscita, attivo, colore) values (?, ?, ?, ?, ?, ?)", DateTimePicker1.Value.Date, TextBox1.Text, entrata, uscita, True, "normale")
        End If
        refr = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
