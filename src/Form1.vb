' Declares part of the main Windows Forms window: state fields with their starting values, the
' controls it reaches through WithEvents fields, its constructor and its Dispose override. The
' constructor first lets InitializeComponent build the controls. It then hosts Panel1 as an item
' at the end of ToolStrip1 and fixes the width of the search box. Two LocationChanged handlers
' keep the text box and the panel aligned with their tool strip items whenever layout moves them.
' Dispose releases the designer's components container before the base form cleans up.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private updating As Boolean = False
    Private back As Boolean = False
    ''' <summary>
    ''' In Visual Basic the number in the declaration is the upper bound, not the length. Integer
    ''' elements start at 0 until assigned, while the String elements of allineamento start as
    ''' Nothing.
    ''' </summary>
    Private larghezza(10) As Integer
    ''' <summary>
    ''' Same bound as larghezza: 11 elements, indices 0 through 10.
    ''' </summary>
    Private allineamento(10) As String
    Private Marginetop As Integer = 80
    Private interlinea As Integer = 20
    Private pag As Integer = 0
    ''' <summary>
    ''' A Font size given as a Single is in points, so font1 is 8 pt Arial and font2 is 6 pt Arial.
    ''' Both are created once, together with the form.
    ''' </summary>
    Private font1 As New Font("Arial", 8.0F)
    Private font2 As New Font("Arial", 6.0F)
    Private RighePerPagina As Integer = 48
    Private totpag As Integer = 0

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to whatever control is currently
    ''' assigned to each field, so assigning a new control to a field moves its handlers with it.
    ''' </summary>
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Unlike its neighbours this separator is Private, so only code inside Form1 can reach it.
    ''' </summary>
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AggiungiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EvidenziatoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EntrateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsciteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EsciToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' The hosting and layout steps below use ToolStrip1, Panel1 and ToolStripTextBox2, none of
    ''' which has an initializer here, so they must run after InitializeComponent.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent()
        Dim panelHost As New ToolStripControlHost(Panel1)
        ' Add appends the host after the items already on ToolStrip1, so the panel shows as the
        ' last item. panelHost stays referenced by the handler below, which reads its Bounds each
        ' time the panel moves.
        ToolStrip1.Items.Add(panelHost)
        ' Sotto Mono la casella di ricerca della barra resta larga 0 px qualunque sia la sua Size, e
        ' l'adattamento della finestra al carattere la allarga e la sposta fuori dal suo posto nella barra
        ' (e sposta cosi' anche il pannello dei mesi): la larghezza progettata (100, come in InitializeComponent)
        ' e' la minima e la massima, e casella e pannello tornano al posto della loro voce.
        ToolStripTextBox2.TextBox.MinimumSize = New Size(100, 0)
        ToolStripTextBox2.TextBox.MaximumSize = New Size(100, 0)
        ' Assigning Left raises LocationChanged again, but by then the value already matches, so
        ' WinForms raises no further event and the handler does not loop.
        AddHandler ToolStripTextBox2.TextBox.LocationChanged, Sub() ToolStripTextBox2.TextBox.Left = ToolStripTextBox2.Bounds.Left
        ' This is the same snapping for the panel: its Left follows the host item's left edge, and
        ' the host's Bounds are read when the event fires rather than captured once.
        AddHandler Panel1.LocationChanged, Sub() Panel1.Left = panelHost.Bounds.Left

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, and managed objects such as
        ' components are left alone.
        If disposing Then
            ' components stays Nothing if no designer component was created, hence the check
            ' before disposing it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the form's own cleanup always
        ' happens after the components container is handled.
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lv1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader17 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader23 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader25 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader26 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader27 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader29 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader30 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents t1 As System.Windows.Forms.TabPage
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
End Class
