Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents t2 As System.Windows.Forms.TabPage
    Friend WithEvents t3 As System.Windows.Forms.TabPage
    Friend WithEvents t4 As System.Windows.Forms.TabPage
    Friend WithEvents t5 As System.Windows.Forms.TabPage
    Friend WithEvents t6 As System.Windows.Forms.TabPage
    Friend WithEvents t7 As System.Windows.Forms.TabPage
    Friend WithEvents t8 As System.Windows.Forms.TabPage
    Friend WithEvents t9 As System.Windows.Forms.TabPage
    Friend WithEvents t10 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' lv8 to lv10 are declared WithEvents so that lv8_DoubleClick, lv9_DoubleClick and
    ''' lv10_DoubleClick in the other part of this class can attach to them through their Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents lv8 As System.Windows.Forms.ListView
    Friend WithEvents lv9 As System.Windows.Forms.ListView
    Friend WithEvents lv10 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader31 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader32 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader33 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader34 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader35 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader36 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader37 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader38 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader39 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader40 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader41 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader42 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader43 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader44 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader45 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader46 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader47 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader48 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader49 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader50 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader51 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader52 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader53 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader54 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader55 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Form1_Load enables Timer5 but leaves Timer6 untouched.
    ''' </summary>
    Friend WithEvents Timer5 As System.Windows.Forms.Timer
    Friend WithEvents Timer6 As System.Windows.Forms.Timer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StrumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferenzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompattaERipristinaDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformazioniSuScadenziarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttivazioneSoftwareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SegnalaBugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CercaAggiornamentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Both month selectors start at the current month and year, in single-month mode. The first
    ''' tab's table and list are made current before any timer is enabled. This order matters
    ''' because AggiornaConti calls Application.DoEvents and Timer1_Tick reads lv.SelectedItems, so
    ''' a tick that runs inside the first refresh needs lv to be set already.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' mese corrente in entrambe le caselle, mese singolo
        mese = Month(Now)
        anno = Year(Now)
        mese2 = mese
        anno2 = anno
        RadioButton1.Checked = True
        ' mese/anno and mese2/anno2 are assigned before these two calls, which receive only the
        ' selector number, 1 or 2.
        aggiornamese(1)
        aggiornamese(2)
        ' prima scheda
        tabella = "conto"
        lv = lv1
        Timer1.Enabled = True
        Timer2.Enabled = True
        Timer4.Enabled = True
        Timer5.Enabled = True
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Picks the routine that rebuilds lv from the value of tabella. InStr matches any name
    ''' containing conto, so conto, conto2 to conto5 and cassa all use the ledger layout. A name
    ''' that matches none of the branches leaves the list as it is.
    ''' </summary>
    Private Sub Aggiorna()
        If InStr(tabella, "conto") <> 0 Or tabella = "cassa" Then
            AggiornaConti()
        End If
        If tabella = "ordiniclienti" Or tabella = "ordinifornitori" Then
            Aggiornaordini()
        End If
        If tabella = "memo" Then
            AggiornaMemo()
        End If
        If tabella = "rubrica" Then
            AggiornaRubrica()
        End If
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' la finestra va nella barra delle applicazioni, se non si esce dal programma;
        ' uscendo, l'icona si toglie prima che il ciclo dei messaggi finisca (sotto Mono, tolta dopo, l'uscita si blocca o cade)
        If osexit = False Then
            ' Cancelling keeps the form and its controls alive, so mostra can bring it back from
            ' the tray icon with its current tab and list intact.
            e.Cancel = True
            Me.Hide()
        Else
            NotifyIcon1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Show comes first because a hidden window cannot be restored or focused. Setting Normal
    ''' undoes a minimise, and Activate brings the window to the front.
    ''' </summary>
    Private Sub mostra()
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    Private Sub esci()
        ' osexit must be True before Application.Exit runs; otherwise Form1_Closing would cancel
        ' the close and only hide the window.
        osexit = True
        ' Timer1 chiama DoEvents e sotto Mono un'uscita chiesta dentro quel ciclo va persa:
        ' Timer1 si ferma e l'uscita parte poco dopo, dal ciclo principale
        Timer1.Enabled = False
        ' This local timer is never stopped or disposed; only its first tick, after about 100 ms,
        ' matters, since that tick calls Application.Exit.
        Dim uscita As New Timer With {.Interval = 100}
        AddHandler uscita.Tick, Sub() Application.Exit()
        uscita.Start()
    End Sub

    ''' <summary>
    ''' A click on the tray icon restores the window that Form1_Closing hid.
    ''' </summary>
    Private Sub NotifyIcon1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        mostra()
    End Sub

    ''' <summary>
    ''' The menu's exit item goes through esci, so the osexit flag and the delayed exit apply here
    ''' too.
    ''' </summary>
    Private Sub EsciToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem1.Click
        esci()
    End Sub

End Class
