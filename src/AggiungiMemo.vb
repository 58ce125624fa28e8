''' <summary>
''' Edits one memo row: date, text and avviso, the days of warning that Form1's Timer2 subtracts
''' from the date. With modifica True, Load reads the row whose id is the Tag of lv's first selected
''' item; saving updates that id or inserts an active memo, then sets refr and closes.
''' </summary>
Public Class AggiungiMemo

    Public lv As System.Windows.Forms.ListView
    Public tabella As String
    Public modifica As Boolean = False
    Private id As Object

    Private Sub AggiungiMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If modifica = False Then
            Exit Sub
        End If
        ' carica il memo selezionato
        id = lv.SelectedItems(0).Tag
        rs = EseguiSql("select * from " & tabella & " where id=?", id)
        DateTimePicker1.Value = rs("data").value
        TextBox1.Text = rs("testo").value
        ' The NumericUpDown throws if the stored avviso lies outside its Minimum to Maximum range.
        NumericUpDown1.Value = rs("avviso").value
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' sotto Mono il primo numero scritto nella casella non passa in Value: vale quello che si vede
        NumericUpDown1.Value = Val(NumericUpDown1.Text)
        If modifica Then
            ' CInt rounds the Decimal Value to a whole number of days.
            EseguiSql("update " & tabella & " set data=?, testo=?, avviso=? where id=?", DateTimePicker1.Value.Date, TextBox1.Text, CInt(NumericUpDown1.Value), id)
        Else
            EseguiSql("insert into " & tabella & " (data, testo, avviso, attivo) values (?, ?, ?, ?)", DateTimePicker1.Value.Date, TextBox1.Text, CInt(NumericUpDown1.Value), True)
        End If
        refr = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
