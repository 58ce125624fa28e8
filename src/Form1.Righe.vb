Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' mese and anno hold the first month selector and mese2 and anno2 the second. meseA and annoA
  ''' hold the month that AttivaCampiRicercaMese copies from whichever mode is selected.
  ''' </summary>
  Dim anno As Short
  Dim mese As Integer
  Dim meseA As Integer
  Dim annoA As Short
  Dim anno2 As Short
  Dim mese2 As Integer

  Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
  Friend WithEvents lv6 As System.Windows.Forms.ListView
  Friend WithEvents lv7 As System.Windows.Forms.ListView
  Friend WithEvents lv2 As System.Windows.Forms.ListView
  Friend WithEvents lv3 As System.Windows.Forms.ListView
  Friend WithEvents lv4 As System.Windows.Forms.ListView
  Friend WithEvents lv5 As System.Windows.Forms.ListView
  Friend WithEvents TextBox4 As System.Windows.Forms.TextBox

  ''' <summary>
  ''' Unlike the other lists, the address book has no date filter: the whole table is sorted by
  ''' nome. Because the base query has no where clause, the search is added as one, with the pattern
  ''' passed eight times for the eight ? placeholders. Sub-items follow the order indirizzo, tel,
  ''' fax, email, sito, piva in upper case, then clifor.
  ''' </summary>
  Private Sub AggiornaRubrica()
    updating = True
    sql = "select * from " + tabella + " order by nome"
    Dim c As Color
    Dim ricerca = " where (nome like ?" _
            & " or indirizzo like ?" _
            & " or tel like ?" _
            & " or fax like ?" _
            & " or email like ?" _
            & " or sito like ?" _
            & " or piva like ?" _
            & " or nota like ?" _
            & ")"
    Dim cercato = "%" & ToolStripTextBox2.Text & "%"
    If Trim(ToolStripTextBox2.Text) <> "" Then
      sql = Replace(sql, "order", ricerca & " order")
      rs = EseguiSql("", cercato, cercato, cercato, cercato, cercato, cercato, cercato, cercato)
    Else
      rs = EseguiSql("")
    End If
    lv.Items.Clear()
    While Not rs.eof
      c = color1
      Dim lvi As ListViewItem = lv.Items.Add(rs("nome").value)
      lvi.ForeColor = c
      lvi.UseItemStyleForSubItems = False
      lvi.Tag = rs("id").Value
      lvi.SubItems.Add(rs("indirizzo").value).ForeColor = c
      lvi.SubItems.Add(rs("tel").value).ForeColor = c
      lvi.SubItems.Add(rs("fax").value).ForeColor = c
      lvi.SubItems.Add(rs("email").value).ForeColor = c
      lvi.SubItems.Add(rs("sito").value).ForeColor = c
      lvi.SubItems.Add(UCase(rs("piva").value)).ForeColor = c
      lvi.SubItems.Add(rs("clifor").value).ForeColor = c
      rs.movenext()
    End While
    updating = False
  End Sub

  ''' <summary>
  ''' Deletes each selected row using the id kept in its Tag. The list itself is not changed during
  ''' the loop, so the SelectedItems indexes stay valid; the refresh is left to Timer1_Tick through
  ''' refr.
  ''' </summary>
  Private Sub Rimuovi()
    If MsgBox("Rimuovere gli elementi selezionati?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Scadenziario") = MsgBoxResult.No Then
      Exit Sub
    End If
    For i = 0 To lv.SelectedItems.Count - 1
      sql = "delete * from " + tabella + " where id=" & lv.SelectedItems(i).Tag
      EseguiSql("")
    Next
    refr = True
  End Sub

  ''' <summary>
  ''' Opens, modally, the edit form that matches tabella, handing it the current list, the table
  ''' name and modifica True, and rebuilds the list once the form closes. The two order tables
  ''' differ only in the clifor text, Cliente or Fornitore.
  ''' </summary>
  Private Sub Modifica()
    If lv.SelectedItems.Count = 0 Then
      Exit Sub
    End If
    If InStr(tabella, "conto") <> 0 Or tabella = "cassa" Then
      Dim frm As New Aggiungi
      frm.lv = lv
      frm.tabella = tabella
      frm.modifica = True
      frm.ShowDialog()
    End If
    If tabella = "ordiniclienti" Then
      Dim frm As New AggiungiOrdine
      frm.lv = lv
      frm.clifor = "Cliente"
      frm.tabella = tabella
      frm.modifica = True
      frm.ShowDialog()
    End If
    If tabella = "ordinifornitori" Then
      Dim frm As New AggiungiOrdine
      frm.lv = lv
      frm.clifor = "Fornitore"
      frm.tabella = tabella
      frm.modifica = True
      frm.ShowDialog()
    End If
    If tabella = "memo" Then
      Dim frm As New AggiungiMemo
      frm.lv = lv
      frm.tabella = tabella
      frm.modifica = True
      frm.ShowDialog()
    End If
    If tabella = "rubrica" Then
      Dim frm As New AggiungiRubrica
      frm.lv = lv
      frm.tabella = tabella
      frm.modifica = True
      frm.ShowDialog()
    End If
    Aggiorna()
  End Sub
  ''' <summary>
  ''' Follows the same dispatch as Modifica, but passes no list and sets modifica False for the
  ''' order, memo and address book forms. The ordiniclienti form is opened with Show, so Aggiorna
  ''' below runs at once instead of after that form closes.
  ''' </summary>
  Private Sub inserisci()
    If InStr(tabella, "conto") <> 0 Or tabella = "cassa" Then
      Dim frm As New Aggiungi
      frm.tabella = tabella
      frm.ShowDialog()
    End If
    If tabella = "ordiniclienti" Then
      Dim frm As New AggiungiOrdine
      frm.clifor = "Cliente"
      frm.tabella = tabella
      frm.modifica = False
      frm.Show()
    End If
    If tabella = "ordinifornitori" Then
      Dim frm As New AggiungiOrdine
      frm.clifor = "Fornitore"
      frm.tabella = tabella
      frm.modifica = False
      frm.ShowDialog()
    End If
    If tabella = "memo" Then
      Dim frm As New AggiungiMemo
      frm.tabella = tabella
      frm.modifica = False
      frm.ShowDialog()
    End If
    If tabella = "rubrica" Then
      Dim frm As New AggiungiRubrica
      frm.tabella = tabella
      frm.modifica = False
      frm.ShowDialog()
    End If
    Aggiorna()
  End Sub

  ''' <summary>
  ''' Polls the UI state on each tick. The period panel is hidden for the address book, which has no
  ''' date filter, and the toolbar buttons follow the current selection and item count.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    Panel1.Visible = tabella <> "rubrica"
    AttivaCampiRicercaMese()
    ToolStripButton2.Enabled = lv.SelectedItems.Count > 0
    ToolStripButton3.Enabled = lv.SelectedItems.Count > 0
    ToolStripButton4.Enabled = lv.SelectedItems.Count > 0 Or lv.Items.Count > 0
    Application.DoEvents()
    ' refr is cleared before Aggiorna, so a request raised while the refresh runs is kept for the
    ' next tick.
    If refr Then
      refr = False
      ' AttivaCampiRicercaMese runs again right before Aggiorna so that meseA and annoA match the
      ' selected mode.
      AttivaCampiRicercaMese()
      Aggiorna()
      Application.DoEvents()
    End If
  End Sub

  ''' <summary>
  ''' The three checks are separate Ifs; if none is checked, meseA and annoA keep their previous
  ''' values.
  ''' </summary>
  Private Sub AttivaCampiRicercaMese()
    If RadioButton1.Checked Then
      meseA = mese
      annoA = anno
      Button5.Enabled = False
      Button6.Enabled = False
      TextBox4.Enabled = False
    End If
    ' In range mode the second selector supplies the month, and its controls are enabled only
    ' while Button3 is visible.
    If RadioButton2.Checked Then
      meseA = mese2
      annoA = anno2
      Button5.Enabled = Button3.Visible
      Button6.Enabled = Button3.Visible
      TextBox4.Enabled = Button3.Visible
    End If
    If RadioButton3.Checked Then
      ' The all-dates mode uses the fixed month and year written here and disables the range
      ' controls.
      meseA = 12
      annoA = 2050
      Button5.Enabled = False
      Button6.Enabled = False
      TextBox4.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Gate for the list handlers: a double-click opens the editor only when lvpos is at least 17,
  ''' and a check change is written only when it is at most 17, so at exactly 17 both act.
  ''' </summary>
  Private lvpos As Short

  Private Sub lv1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv1.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv2.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv3.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv4.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv5_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv5.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv6_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv6.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv7_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv7.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    ' The row is marked before the editor opens. This may raise lv7_ItemCheck, which writes evaso
    ' and sets refr before Modifica runs.
    lv.SelectedItems(0).Checked = True
    Modifica()
  End Sub

  Private Sub lv8_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv8.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  Private Sub lv9_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv9.DoubleClick
    If lvpos < 17 Then
      Exit Sub
    End If
    Modifica()
  End Sub

  ''' <summary>
  ''' Unlike the other lists, this double-click has no lvpos check.
  ''' </summary>
  Private Sub lv10_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv10.DoubleClick
    Modifica()
  End Sub

  Private Sub lv1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv1.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    ' ItemCheck fires before the box changes, so CurrentValue is the old state and attivo is its
    ' opposite: a row being ticked gets attivo True.
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv1.Items.Item(e.Index).Tag
    ' An id of 0, as on the Saldo ad Oggi row, skips the update. The Boolean is concatenated into
    ' the SQL text in its string form.
    If id Then
      sql = "update conto set attivo=" & attivo & " where id=" & id
      EseguiSql("")
      ' The list is rebuilt later by Timer1_Tick, not inside this event.
      refr = True
    End If
  End Sub

  ''' <summary>
  ''' Same as lv1_ItemCheck but for table conto2; lv3 to lv6 follow the same pattern with conto3,
  ''' conto4, conto5 and cassa.
  ''' </summary>
  Private Sub lv2_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv2.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv2.Items.Item(e.Index).Tag
    If id Then
      sql = "update conto2 set attivo=" & attivo & " where id=" & id
      EseguiSql("")
      refr = True
    End If
  End Sub

  Private Sub lv3_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv3.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv3.Items.Item(e.Index).Tag
    If id Then
      sql = "update conto3 set attivo=" & attivo & " where id=" & id
      EseguiSql("")
      refr = True
    End If
  End Sub

  Private Sub lv4_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv4.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv4.Items.Item(e.Index).Tag
    If id Then
      sql = "update conto4 set attivo=" & attivo & " where id=" & id
      EseguiSql("")
      refr = True
    End If
  End Sub

  Private Sub lv5_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv5.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv5.Items.Item(e.Index).Tag
    If id Then
      sql = "update conto5 set attivo=" & attivo & " where id=" & id
      EseguiSql("")
      refr = True
    End If
  End Sub

  Private Sub lv6_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv6.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv6.Items.Item(e.Index).Tag
    If id Then
      sql = "update cassa set attivo=" & attivo & " where id=" & id
      EseguiSql("")
      refr = True
    End If
  End Sub

  ''' <summary>
  ''' The orders list writes the evaso column of whichever table is current rather than a fixed
  ''' table name.
  ''' </summary>
  Private Sub lv7_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lv7.ItemCheck
    If lvpos > 17 Then
      Exit Sub
    End If
    If updating Then
      Exit Sub
    End If
    Dim attivo As Boolean = e.CurrentValue <> CheckState.Checked
    Dim id As Integer = lv7.Items.Item(e.Index).Tag
    If id Then
      sql = "update " & tabella & " set evaso=" & attivo & " where id=" & id
      EseguiSql("")
      refr = True
    End If
  End Sub

End Class
