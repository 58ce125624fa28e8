Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.t1 = New System.Windows.Forms.TabPage()
        Me.lv1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AggiungiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EvidenziatoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.EntrateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsciteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.t2 = New System.Windows.Forms.TabPage()
        Me.lv2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader31 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader32 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader33 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader34 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader35 = New System.Windows.Forms.ColumnHeader()
        Me.t3 = New System.Windows.Forms.TabPage()
        Me.lv3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader41 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader42 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader43 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader44 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader45 = New System.Windows.Forms.ColumnHeader()
        Me.t4 = New System.Windows.Forms.TabPage()
        Me.lv4 = New System.Windows.Forms.ListView()
        Me.ColumnHeader46 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader47 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader48 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader49 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader50 = New System.Windows.Forms.ColumnHeader()
        Me.t5 = New System.Windows.Forms.TabPage()
        Me.lv5 = New System.Windows.Forms.ListView()
        Me.ColumnHeader51 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader52 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader53 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader54 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader55 = New System.Windows.Forms.ColumnHeader()
        Me.t6 = New System.Windows.Forms.TabPage()
        Me.lv6 = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.t7 = New System.Windows.Forms.TabPage()
        Me.lv7 = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader16 = New System.Windows.Forms.ColumnHeader()
        Me.t8 = New System.Windows.Forms.TabPage()
        Me.lv8 = New System.Windows.Forms.ListView()
        Me.ColumnHeader19 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader20 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader21 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader22 = New System.Windows.Forms.ColumnHeader()
        Me.t9 = New System.Windows.Forms.TabPage()
        Me.lv9 = New System.Windows.Forms.ListView()
        Me.ColumnHeader17 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader18 = New System.Windows.Forms.ColumnHeader()
        Me.t10 = New System.Windows.Forms.TabPage()
        Me.lv10 = New System.Windows.Forms.ListView()
        Me.ColumnHeader23 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader24 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader25 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader26 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader27 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader29 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader30 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.ColumnHeader36 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader37 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader38 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader39 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader40 = New System.Windows.Forms.ColumnHeader()
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StrumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferenzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompattaERipristinaDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniSuScadenziarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttivazioneSoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SegnalaBugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CercaAggiornamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EsciToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.t1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.t2.SuspendLayout()
        Me.t3.SuspendLayout()
        Me.t4.SuspendLayout()
        Me.t5.SuspendLayout()
        Me.t6.SuspendLayout()
        Me.t7.SuspendLayout()
        Me.t8.SuspendLayout()
        Me.t9.SuspendLayout()
        Me.t10.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.t1)
        Me.TabControl1.Controls.Add(Me.t2)
        Me.TabControl1.Controls.Add(Me.t3)
        Me.TabControl1.Controls.Add(Me.t4)
        Me.TabControl1.Controls.Add(Me.t5)
        Me.TabControl1.Controls.Add(Me.t6)
        Me.TabControl1.Controls.Add(Me.t7)
        Me.TabControl1.Controls.Add(Me.t8)
        Me.TabControl1.Controls.Add(Me.t9)
        Me.TabControl1.Controls.Add(Me.t10)
        Me.TabControl1.Location = New System.Drawing.Point(3, 84)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(790, 252)
        Me.TabControl1.TabIndex = 1
        '
        't1
        '
        Me.t1.Controls.Add(Me.lv1)
        Me.t1.Location = New System.Drawing.Point(4, 22)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(782, 226)
        Me.t1.TabIndex = 0
        Me.t1.Text = "Conto"
        '
        'lv1
        '
        Me.lv1.CheckBoxes = True
        Me.lv1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lv1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv1.FullRowSelect = True
        Me.lv1.GridLines = True
        Me.lv1.Location = New System.Drawing.Point(-4, -4)
        Me.lv1.Name = "lv1"
        Me.lv1.Size = New System.Drawing.Size(782, 220)
        Me.lv1.TabIndex = 0
        Me.lv1.UseCompatibleStateImageBehavior = False
        Me.lv1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Data"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Descrizione"
        Me.ColumnHeader2.Width = 216
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Entrata"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 86
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Uscita"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 82
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Saldo"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 78
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiungiToolStripMenuItem, Me.EliminaToolStripMenuItem, Me.ToolStripSeparator5, Me.EvidenziatoreToolStripMenuItem, Me.ToolStripSeparator6, Me.EntrateToolStripMenuItem, Me.UsciteToolStripMenuItem, Me.TotaleToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 148)
        '
        'AggiungiToolStripMenuItem
        '
        Me.AggiungiToolStripMenuItem.Image = My.Resources.Resources.Carica
        Me.AggiungiToolStripMenuItem.Name = "AggiungiToolStripMenuItem"
        Me.AggiungiToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AggiungiToolStripMenuItem.Text = "Aggiungi"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Image = My.Resources.Resources.cancel
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EliminaToolStripMenuItem.Text = "Elimina"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(136, 6)
        '
        'EvidenziatoreToolStripMenuItem
        '
        Me.EvidenziatoreToolStripMenuItem.Image = My.Resources.Resources.knewstuff
        Me.EvidenziatoreToolStripMenuItem.Name = "EvidenziatoreToolStripMenuItem"
        Me.EvidenziatoreToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EvidenziatoreToolStripMenuItem.Text = "Evidenziatore"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(136, 6)
        '
        'EntrateToolStripMenuItem
        '
        Me.EntrateToolStripMenuItem.Name = "EntrateToolStripMenuItem"
        Me.EntrateToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EntrateToolStripMenuItem.Text = "entrate"
        Me.EntrateToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UsciteToolStripMenuItem
        '
        Me.UsciteToolStripMenuItem.Name = "UsciteToolStripMenuItem"
        Me.UsciteToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.UsciteToolStripMenuItem.Text = "uscite"
        '
        'TotaleToolStripMenuItem
        '
        Me.TotaleToolStripMenuItem.Name = "TotaleToolStripMenuItem"
        Me.TotaleToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.TotaleToolStripMenuItem.Text = "totale"
        '
        't2
        '
        Me.t2.Controls.Add(Me.lv2)
        Me.t2.Location = New System.Drawing.Point(4, 22)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(782, 226)
        Me.t2.TabIndex = 6
        Me.t2.Text = "Conto 2"
        '
        'lv2
        '
        Me.lv2.CheckBoxes = True
        Me.lv2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader31, Me.ColumnHeader32, Me.ColumnHeader33, Me.ColumnHeader34, Me.ColumnHeader35})
        Me.lv2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv2.FullRowSelect = True
        Me.lv2.GridLines = True
        Me.lv2.Location = New System.Drawing.Point(-4, -4)
        Me.lv2.Name = "lv2"
        Me.lv2.Size = New System.Drawing.Size(672, 220)
        Me.lv2.TabIndex = 1
        Me.lv2.UseCompatibleStateImageBehavior = False
        Me.lv2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader31
        '
        Me.ColumnHeader31.Text = "Data"
        Me.ColumnHeader31.Width = 100
        '
        'ColumnHeader32
        '
        Me.ColumnHeader32.Text = "Descrizione"
        Me.ColumnHeader32.Width = 216
        '
        'ColumnHeader33
        '
        Me.ColumnHeader33.Text = "Entrata"
        Me.ColumnHeader33.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader33.Width = 86
        '
        'ColumnHeader34
        '
        Me.ColumnHeader34.Text = "Uscita"
        Me.ColumnHeader34.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader34.Width = 82
        '
        'ColumnHeader35
        '
        Me.ColumnHeader35.Text = "Saldo"
        Me.ColumnHeader35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader35.Width = 78
        '
        't3
        '
        Me.t3.Controls.Add(Me.lv3)
        Me.t3.Location = New System.Drawing.Point(4, 22)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(782, 226)
        Me.t3.TabIndex = 7
        Me.t3.Text = "Conto 3"
        '
        'lv3
        '
        Me.lv3.CheckBoxes = True
        Me.lv3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader41, Me.ColumnHeader42, Me.ColumnHeader43, Me.ColumnHeader44, Me.ColumnHeader45})
        Me.lv3.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv3.FullRowSelect = True
        Me.lv3.GridLines = True
        Me.lv3.Location = New System.Drawing.Point(-4, -4)
        Me.lv3.Name = "lv3"
        Me.lv3.Size = New System.Drawing.Size(672, 220)
        Me.lv3.TabIndex = 1
        Me.lv3.UseCompatibleStateImageBehavior = False
        Me.lv3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader41
        '
        Me.ColumnHeader41.Text = "Data"
        Me.ColumnHeader41.Width = 100
        '
        'ColumnHeader42
        '
        Me.ColumnHeader42.Text = "Descrizione"
        Me.ColumnHeader42.Width = 216
        '
        'ColumnHeader43
        '
        Me.ColumnHeader43.Text = "Entrata"
        Me.ColumnHeader43.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader43.Width = 86
        '
        'ColumnHeader44
        '
        Me.ColumnHeader44.Text = "Uscita"
        Me.ColumnHeader44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader44.Width = 82
        '
        'ColumnHeader45
        '
        Me.ColumnHeader45.Text = "Saldo"
        Me.ColumnHeader45.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader45.Width = 78
        '
        't4
        '
        Me.t4.Controls.Add(Me.lv4)
        Me.t4.Location = New System.Drawing.Point(4, 22)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(782, 226)
        Me.t4.TabIndex = 8
        Me.t4.Text = "Conto 4"
        '
        'lv4
        '
        Me.lv4.CheckBoxes = True
        Me.lv4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader46, Me.ColumnHeader47, Me.ColumnHeader48, Me.ColumnHeader49, Me.ColumnHeader50})
        Me.lv4.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv4.FullRowSelect = True
        Me.lv4.GridLines = True
        Me.lv4.Location = New System.Drawing.Point(-4, -4)
        Me.lv4.Name = "lv4"
        Me.lv4.Size = New System.Drawing.Size(672, 220)
        Me.lv4.TabIndex = 1
        Me.lv4.UseCompatibleStateImageBehavior = False
        Me.lv4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader46
        '
        Me.ColumnHeader46.Text = "Data"
        Me.ColumnHeader46.Width = 100
        '
        'ColumnHeader47
        '
        Me.ColumnHeader47.Text = "Descrizione"
        Me.ColumnHeader47.Width = 216
        '
        'ColumnHeader48
        '
        Me.ColumnHeader48.Text = "Entrata"
        Me.ColumnHeader48.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader48.Width = 86
        '
        'ColumnHeader49
        '
        Me.ColumnHeader49.Text = "Uscita"
        Me.ColumnHeader49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader49.Width = 82
        '
        'ColumnHeader50
        '
        Me.ColumnHeader50.Text = "Saldo"
        Me.ColumnHeader50.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader50.Width = 78
        '
        't5
        '
        Me.t5.Controls.Add(Me.lv5)
        Me.t5.Location = New System.Drawing.Point(4, 22)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(782, 226)
        Me.t5.TabIndex = 9
        Me.t5.Text = "Conto 5"
        '
        'lv5
        '
        Me.lv5.CheckBoxes = True
        Me.lv5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader51, Me.ColumnHeader52, Me.ColumnHeader53, Me.ColumnHeader54, Me.ColumnHeader55})
        Me.lv5.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv5.FullRowSelect = True
        Me.lv5.GridLines = True
        Me.lv5.Location = New System.Drawing.Point(-4, -4)
        Me.lv5.Name = "lv5"
        Me.lv5.Size = New System.Drawing.Size(672, 220)
        Me.lv5.TabIndex = 1
        Me.lv5.UseCompatibleStateImageBehavior = False
        Me.lv5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader51
        '
        Me.ColumnHeader51.Text = "Data"
        Me.ColumnHeader51.Width = 100
        '
        'ColumnHeader52
        '
        Me.ColumnHeader52.Text = "Descrizione"
        Me.ColumnHeader52.Width = 216
        '
        'ColumnHeader53
        '
        Me.ColumnHeader53.Text = "Entrata"
        Me.ColumnHeader53.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader53.Width = 86
        '
        'ColumnHeader54
        '
        Me.ColumnHeader54.Text = "Uscita"
        Me.ColumnHeader54.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader54.Width = 82
        '
        'ColumnHeader55
        '
        Me.ColumnHeader55.Text = "Saldo"
        Me.ColumnHeader55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader55.Width = 78
        '
        't6
        '
        Me.t6.Controls.Add(Me.lv6)
        Me.t6.Location = New System.Drawing.Point(4, 22)
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(782, 226)
        Me.t6.TabIndex = 3
        Me.t6.Text = "Cassa"
        '
        'lv6
        '
        Me.lv6.CheckBoxes = True
        Me.lv6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader14, Me.ColumnHeader15})
        Me.lv6.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv6.FullRowSelect = True
        Me.lv6.GridLines = True
        Me.lv6.Location = New System.Drawing.Point(-4, -4)
        Me.lv6.Name = "lv6"
        Me.lv6.Size = New System.Drawing.Size(672, 220)
        Me.lv6.TabIndex = 1
        Me.lv6.UseCompatibleStateImageBehavior = False
        Me.lv6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Data"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Descrizione"
        Me.ColumnHeader7.Width = 216
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Entrata"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 86
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Uscita"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 82
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Saldo"
        Me.ColumnHeader15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader15.Width = 78
        '
        't7
        '
        Me.t7.Controls.Add(Me.lv7)
        Me.t7.Location = New System.Drawing.Point(4, 22)
        Me.t7.Name = "t7"
        Me.t7.Size = New System.Drawing.Size(782, 226)
        Me.t7.TabIndex = 2
        Me.t7.Text = "Ordini Clienti"
        '
        'lv7
        '
        Me.lv7.CheckBoxes = True
        Me.lv7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader16})
        Me.lv7.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv7.FullRowSelect = True
        Me.lv7.GridLines = True
        Me.lv7.Location = New System.Drawing.Point(-4, -4)
        Me.lv7.Name = "lv7"
        Me.lv7.Size = New System.Drawing.Size(672, 220)
        Me.lv7.TabIndex = 2
        Me.lv7.UseCompatibleStateImageBehavior = False
        Me.lv7.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Data"
        Me.ColumnHeader11.Width = 100
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Cliente"
        Me.ColumnHeader12.Width = 200
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Descrizione Breve"
        Me.ColumnHeader13.Width = 600
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Importo"
        Me.ColumnHeader16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        't8
        '
        Me.t8.Controls.Add(Me.lv8)
        Me.t8.Location = New System.Drawing.Point(4, 22)
        Me.t8.Name = "t8"
        Me.t8.Size = New System.Drawing.Size(782, 226)
        Me.t8.TabIndex = 4
        Me.t8.Text = "Ordini Fornitori"
        '
        'lv8
        '
        Me.lv8.CheckBoxes = True
        Me.lv8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22})
        Me.lv8.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv8.FullRowSelect = True
        Me.lv8.GridLines = True
        Me.lv8.Location = New System.Drawing.Point(-4, -4)
        Me.lv8.Name = "lv8"
        Me.lv8.Size = New System.Drawing.Size(672, 220)
        Me.lv8.TabIndex = 3
        Me.lv8.UseCompatibleStateImageBehavior = False
        Me.lv8.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Text = "Data"
        Me.ColumnHeader19.Width = 100
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Text = "Fornitore"
        Me.ColumnHeader20.Width = 200
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Text = "Descrizione Breve"
        Me.ColumnHeader21.Width = 600
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Text = "Importo"
        Me.ColumnHeader22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        't9
        '
        Me.t9.Controls.Add(Me.lv9)
        Me.t9.Location = New System.Drawing.Point(4, 22)
        Me.t9.Name = "t9"
        Me.t9.Size = New System.Drawing.Size(782, 226)
        Me.t9.TabIndex = 1
        Me.t9.Text = "Memo"
        '
        'lv9
        '
        Me.lv9.CheckBoxes = True
        Me.lv9.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lv9.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv9.FullRowSelect = True
        Me.lv9.GridLines = True
        Me.lv9.Location = New System.Drawing.Point(-4, -4)
        Me.lv9.Name = "lv9"
        Me.lv9.Size = New System.Drawing.Size(672, 220)
        Me.lv9.TabIndex = 1
        Me.lv9.UseCompatibleStateImageBehavior = False
        Me.lv9.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "Data"
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "Testo"
        Me.ColumnHeader18.Width = 600
        '
        't10
        '
        Me.t10.Controls.Add(Me.lv10)
        Me.t10.Location = New System.Drawing.Point(4, 22)
        Me.t10.Name = "t10"
        Me.t10.Size = New System.Drawing.Size(782, 226)
        Me.t10.TabIndex = 5
        Me.t10.Text = "Rubrica"
        '
        'lv10
        '
        Me.lv10.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27, Me.ColumnHeader28, Me.ColumnHeader29, Me.ColumnHeader30})
        Me.lv10.ContextMenuStrip = Me.ContextMenuStrip1
        Me.lv10.FullRowSelect = True
        Me.lv10.GridLines = True
        Me.lv10.Location = New System.Drawing.Point(-4, -4)
        Me.lv10.Name = "lv10"
        Me.lv10.Size = New System.Drawing.Size(672, 220)
        Me.lv10.TabIndex = 2
        Me.lv10.UseCompatibleStateImageBehavior = False
        Me.lv10.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Text = "Nome / Ragione sociale"
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Text = "Indirizzo"
        Me.ColumnHeader24.Width = 200
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Text = "Telefono"
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Text = "Fax"
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Text = "Email"
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "Sito"
        '
        'ColumnHeader29
        '
        Me.ColumnHeader29.Text = "P.Iva"
        '
        'ColumnHeader30
        '
        Me.ColumnHeader30.Text = "Cli/For"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Data"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Testo"
        Me.ColumnHeader10.Width = 600
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Timer2
        '
        Me.Timer2.Interval = 30000
        '
        'Timer3
        '
        Me.Timer3.Interval = 150
        '
        'Timer4
        '
        Me.Timer4.Interval = 4000
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'ColumnHeader36
        '
        Me.ColumnHeader36.Text = "Data"
        Me.ColumnHeader36.Width = 100
        '
        'ColumnHeader37
        '
        Me.ColumnHeader37.Text = "Descrizione"
        Me.ColumnHeader37.Width = 216
        '
        'ColumnHeader38
        '
        Me.ColumnHeader38.Text = "Entrata"
        Me.ColumnHeader38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader38.Width = 86
        '
        'ColumnHeader39
        '
        Me.ColumnHeader39.Text = "Uscita"
        Me.ColumnHeader39.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader39.Width = 82
        '
        'ColumnHeader40
        '
        Me.ColumnHeader40.Text = "Saldo"
        Me.ColumnHeader40.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader40.Width = 78
        '
        'Timer6
        '
        Me.Timer6.Enabled = True
        Me.Timer6.Interval = 1500
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(101, 35)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(56, 20)
        Me.TextBox4.TabIndex = 48
        Me.TextBox4.Text = "Nov 2008"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(101, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(56, 20)
        Me.TextBox2.TabIndex = 47
        Me.TextBox2.Text = "Nov 2008"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.StrumentiToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(909, 24)
        Me.MenuStrip1.TabIndex = 45
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsportaDatabaseToolStripMenuItem, Me.ToolStripSeparator1, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'EsportaDatabaseToolStripMenuItem
        '
        Me.EsportaDatabaseToolStripMenuItem.Image = CType(resources.GetObject("EsportaDatabaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaDatabaseToolStripMenuItem.Name = "EsportaDatabaseToolStripMenuItem"
        Me.EsportaDatabaseToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EsportaDatabaseToolStripMenuItem.Text = "Esporta database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(156, 6)
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Image = CType(resources.GetObject("EsciToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'StrumentiToolStripMenuItem
        '
        Me.StrumentiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferenzeToolStripMenuItem, Me.CompattaERipristinaDatabaseToolStripMenuItem})
        Me.StrumentiToolStripMenuItem.Name = "StrumentiToolStripMenuItem"
        Me.StrumentiToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.StrumentiToolStripMenuItem.Text = "Strumenti"
        '
        'PreferenzeToolStripMenuItem
        '
        Me.PreferenzeToolStripMenuItem.Image = CType(resources.GetObject("PreferenzeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PreferenzeToolStripMenuItem.Name = "PreferenzeToolStripMenuItem"
        Me.PreferenzeToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.PreferenzeToolStripMenuItem.Text = "Preferenze"
        '
        'CompattaERipristinaDatabaseToolStripMenuItem
        '
        Me.CompattaERipristinaDatabaseToolStripMenuItem.Name = "CompattaERipristinaDatabaseToolStripMenuItem"
        Me.CompattaERipristinaDatabaseToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CompattaERipristinaDatabaseToolStripMenuItem.Text = "Compatta e ripristina Database"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InformazioniSuScadenziarioToolStripMenuItem, Me.AttivazioneSoftwareToolStripMenuItem, Me.SegnalaBugToolStripMenuItem, Me.CercaAggiornamentiToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'InformazioniSuScadenziarioToolStripMenuItem
        '
        Me.InformazioniSuScadenziarioToolStripMenuItem.Name = "InformazioniSuScadenziarioToolStripMenuItem"
        Me.InformazioniSuScadenziarioToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.InformazioniSuScadenziarioToolStripMenuItem.Text = "Informazioni su Scadenziario"
        '
        'AttivazioneSoftwareToolStripMenuItem
        '
        Me.AttivazioneSoftwareToolStripMenuItem.Name = "AttivazioneSoftwareToolStripMenuItem"
        Me.AttivazioneSoftwareToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.AttivazioneSoftwareToolStripMenuItem.Text = "Attivazione Software"
        '
        'SegnalaBugToolStripMenuItem
        '
        Me.SegnalaBugToolStripMenuItem.Name = "SegnalaBugToolStripMenuItem"
        Me.SegnalaBugToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SegnalaBugToolStripMenuItem.Text = "Segnala Bug"
        '
        'CercaAggiornamentiToolStripMenuItem
        '
        Me.CercaAggiornamentiToolStripMenuItem.Image = CType(resources.GetObject("CercaAggiornamentiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CercaAggiornamentiToolStripMenuItem.Name = "CercaAggiornamentiToolStripMenuItem"
        Me.CercaAggiornamentiToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.CercaAggiornamentiToolStripMenuItem.Text = "Cerca aggiornamenti"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton6, Me.ToolStripSeparator4, Me.ToolStripButton5, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.ToolStripTextBox2, Me.ToolStripButton9, Me.ToolStripButton8, Me.ToolStripSeparator3})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(909, 60)
        Me.ToolStrip1.TabIndex = 46
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 59)
        Me.ToolStripButton1.Text = "Aggiungi"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 59)
        Me.ToolStripButton3.Text = "Modifica"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(80, 59)
        Me.ToolStripButton2.Text = "Rimuovi"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(80, 59)
        Me.ToolStripButton4.Text = "Stampa"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.AutoSize = False
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(80, 59)
        Me.ToolStripButton6.Text = "Aggiorna"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 60)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.AutoSize = False
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(80, 59)
        Me.ToolStripButton5.Text = "Calcolatrice"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 60)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(39, 57)
        Me.ToolStripLabel1.Text = "Cerca:"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(100, 60)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.AutoSize = False
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripButton9.Text = "Cerca"
        Me.ToolStripButton9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.AutoSize = False
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(22, 22)
        Me.ToolStripButton8.Text = "Cerca"
        Me.ToolStripButton8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(3, 0, 6, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 60)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(702, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(184, 58)
        Me.Panel1.TabIndex = 48
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(81, 34)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(20, 22)
        Me.Button5.TabIndex = 50
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(81, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 22)
        Me.Button3.TabIndex = 51
        Me.Button3.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(5, 37)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(63, 16)
        Me.RadioButton3.TabIndex = 56
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Da - in poi"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(5, 21)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 55
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Da - a"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(5, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(78, 16)
        Me.RadioButton1.TabIndex = 54
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Mese singolo"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(157, 34)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(20, 22)
        Me.Button6.TabIndex = 53
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(157, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 22)
        Me.Button1.TabIndex = 52
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(124, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "a"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "reload.png")
        Me.ImageList1.Images.SetKeyName(1, "loading.png")
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsciToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(93, 26)
        '
        'EsciToolStripMenuItem1
        '
        Me.EsciToolStripMenuItem1.Image = CType(resources.GetObject("EsciToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.EsciToolStripMenuItem1.Name = "EsciToolStripMenuItem1"
        Me.EsciToolStripMenuItem1.Size = New System.Drawing.Size(92, 22)
        Me.EsciToolStripMenuItem1.Text = "Esci"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Scadenziario"
        Me.NotifyIcon1.Visible = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(909, 752)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 250)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Text = "Scadenziario"
        Me.TabControl1.ResumeLayout(False)
        Me.t1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.t2.ResumeLayout(False)
        Me.t3.ResumeLayout(False)
        Me.t4.ResumeLayout(False)
        Me.t5.ResumeLayout(False)
        Me.t6.ResumeLayout(False)
        Me.t7.ResumeLayout(False)
        Me.t8.ResumeLayout(False)
        Me.t9.ResumeLayout(False)
        Me.t10.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
