''' <summary>
''' Edits one address-book row of nine text fields, the last being clifor, which AggiungiOrdine uses
''' to filter names. With modifica True, Load reads the row whose id is the Tag of lv's first
''' selected item and keeps that id; saving updates that id or inserts a new row, with no checks on
''' any field, then sets refr and closes.
''' </summary>
Public Class AggiungiRubrica

    Public lv As System.Windows.Forms.ListView
    Public tabella As String
    Public modifica As Boolean = False
    Private id As Object

    Private Sub AggiungiRubrica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs in both modes, so a new entry starts with the first clifor choice; an empty
        ' ComboBox would make this throw, and in edit mode the stored clifor then replaces it.
        ComboBox1.SelectedIndex = 0
        If modifica = False Then
            Exit Sub
        End If
        ' carica il nominativo selezionato
        id = lv.SelectedItems(0).Tag
        rs = EseguiSql("select * from " & tabella & " where id=?", id)
        TextBox1.Text = rs("nome").value
        TextBox2.Text = rs("indirizzo").value
        TextBox3.Text = rs("tel").value
        TextBox4.Text = rs("fax").value
        TextBox5.Text = rs("email").value
        TextBox6.Text = rs("sito").value
        TextBox7.Text = rs("piva").value
        TextBox8.Text = rs("nota").value
        ComboBox1.Text = rs("clifor").value
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If modifica Then
            EseguiSql("update " & tabella & " set nome=?, indirizzo=?, tel=?, fax=?, email=?, sito=?, piva=?, nota=?, clifor=? where id=?", TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text, TextBox5.Text, TextBox6.Text, TextBox7.Text, TextBox8.Text, ComboBox1.Text, id)
        Else
            EseguiSql("insert into " & tabella & " (nome, indirizzo, tel, fax, email, sito, piva, nota, clifor) values (?, ?, ?, ?, ?, ?, ?, ?, ?)", TextBox1.Text, TextBox2.Text, TextBox3.Text, TextBox4.Text, TextBox5.Text, TextBox6.Text, TextBox7.Text, TextBox8.Text, ComboBox1.Text)
        End If
        refr = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
