' Il programma avviato come da Sub Main su un suo thread, passando dal controllo della licenza (prova);
' i test agiscono sul thread della finestra con Esegui e rispondono ai messaggi con Rispondi.
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' alla fine dei test il programma esce come dal menu File > Esci
<CollectionDefinition("Programma")>
Public Class ChiusuraProgramma
    Implements ICollectionFixture(Of ChiusuraProgramma), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        If Attivo() Then Lancia(Sub() Form.EsciToolStripMenuItem.PerformClick())
    End Sub
End Class

' i test di una classe in ordine alfabetico
Public Class Alfabetico
    Implements Xunit.Sdk.ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As Xunit.Abstractions.ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(t) t.TestMethod.Method.Name)
    End Function
End Class

Module Programma

    Private ponte As Control
    Private ui As Thread
    Public Form As Scadenziario.Form1

    ' avvia il programma se non e' in esecuzione e restituisce la finestra principale
    Public Function Avvia() As Scadenziario.Form1
        If Attivo() Then Return Form
        Dim pronto As New ManualResetEvent(False)
        ui = New Thread(Sub()
                            ponte = New Control()
                            ponte.CreateControl()
                            Dim h = ponte.Handle
                            pronto.Set()
                            Scadenziario.Globale.osexit = False
                            Scadenziario.Globale.Main()
                        End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        pronto.WaitOne()
        Dim r = Attendi(Of Scadenziario.Registrazione)()
        Assert.Matches("^Restano \d+ giorni di prova gratuita$", Esegui(Function() r.Label2.Text))
        Esegui(Sub() r.Button5.PerformClick())
        Form = Attendi(Of Scadenziario.Form1)()
        ' sotto Mono la finestra e' visibile gia' durante il Load, che con DoEvents lascia passare le azioni
        ' dei test (e le perde): la finestra e' pronta quando il Load e' finito ed e' scattato Shown
        Dim mostrata = GetType(System.Windows.Forms.Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance)
        Condizione(Function() Esegui(Function() CBool(mostrata.GetValue(Form))))
        Return Form
    End Function

    Public Function Attivo() As Boolean
        Return ui IsNot Nothing AndAlso ui.IsAlive AndAlso Not Form.IsDisposed
    End Function

    ' il programma e' finito quando Sub Main e' tornata
    Public Function ProgrammaVivo() As Boolean
        Return ui IsNot Nothing AndAlso ui.IsAlive
    End Function

    Public Sub Esegui(ByVal azione As Action)
        Esegui(Function()
                   azione()
                   Return True
               End Function)
    End Sub

    Public Function Esegui(Of T)(ByVal funzione As Func(Of T)) As T
        Dim r = ponte.BeginInvoke(funzione)
        If Not r.AsyncWaitHandle.WaitOne(30000) Then Throw New TimeoutException("Il programma non risponde")
        Return CType(ponte.EndInvoke(r), T)
    End Function

    ' per le azioni che aprono una finestra modale
    Public Sub Lancia(ByVal azione As Action)
        ponte.BeginInvoke(azione)
    End Sub

    Public Sub Condizione(ByVal c As Func(Of Boolean), Optional ByVal secondi As Integer = 20)
        Dim fine = Now.AddSeconds(secondi)
        Do Until c()
            If Now > fine Then Throw New TimeoutException("Condizione non raggiunta")
            Thread.Sleep(400)
        Loop
    End Sub

    Public Function Attendi(Of T As System.Windows.Forms.Form)() As T
        Dim f As T = Nothing
        Condizione(Function()
                       f = Esegui(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible))
                       Return f IsNot Nothing
                   End Function)
        Return f
    End Function

    ' risponde al prossimo MsgBox e ne restituisce il testo
    Public Function Rispondi(Optional ByVal risposta As DialogResult = DialogResult.OK) As String
        Dim f As System.Windows.Forms.Form = Nothing
        Condizione(Function()
                       f = Esegui(Function() Application.OpenForms.Cast(Of System.Windows.Forms.Form).FirstOrDefault(Function(x) x.GetType.Name = "MessageBoxForm" And x.Visible))
                       Return f IsNot Nothing
                   End Function)
        Dim testo As String = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        ' il messaggio puo' essere di un altro thread (la ricerca degli aggiornamenti)
        f.BeginInvoke(New Action(Sub() f.DialogResult = risposta))
        Condizione(Function() f.IsDisposed OrElse Not f.Visible)
        Return testo
    End Function

    ' nessun messaggio ne' finestra di errore aperti
    Public Function NessunMessaggio() As Boolean
        Return Esegui(Function() Not Application.OpenForms.Cast(Of System.Windows.Forms.Form).Any(Function(x) x.Visible And (x.GetType.Name = "MessageBoxForm" Or TypeOf x Is ThreadExceptionDialog)))
    End Function

    ' metodi privati della finestra
    Public Function Chiama(ByVal oggetto As Object, ByVal metodo As String, ByVal ParamArray argomenti() As Object) As Object
        Dim m = oggetto.GetType.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).First(Function(x) x.Name = metodo And x.GetParameters.Length = argomenti.Length)
        Return m.Invoke(oggetto, argomenti)
    End Function

    Public Function Campo(ByVal oggetto As Object, ByVal nome As String) As Object
        Return oggetto.GetType.GetField(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(oggetto)
    End Function

    ' svuota le tabelle e apre la scheda indicata
    Public Function Scheda(ByVal nome As String) As ListView
        Avvia()
        Esegui(Sub()
                   For Each t In {"conto", "conto2", "conto3", "conto4", "conto5", "cassa", "ordiniclienti", "ordinifornitori", "memo", "rubrica"}
                       Scadenziario.Globale.EseguiSql("delete * from " & t)
                   Next
                   Form.ToolStripTextBox2.Text = ""
                   Form.TabControl1.SelectedTab = Form.TabControl1.TabPages(nome)
                   Chiama(Form, "Aggiorna")
               End Sub)
        ' il cambio di scheda chiede anche un aggiornamento a Timer1, che sotto carico puo' arrivare
        ' dopo la selezione di una riga del test e toglierla: avviene qui
        Scatta(Form.Timer1)
        Return Esegui(Function() CType(Campo(Form, "lv"), ListView))
    End Function

    Public Sub Aggiorna()
        Esegui(Sub() Chiama(Form, "Aggiorna"))
    End Sub

    Public Function Righe(ByVal lv As ListView) As List(Of String)
        Return Esegui(Function() lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList())
    End Function

    ' il mouse sulla lista alla colonna x (le caselle sono entro 17)
    Public Sub Mouse(ByVal lv As ListView, ByVal x As Integer)
        Esegui(Sub() Chiama(lv, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, x, 5, 0)))
    End Sub

    ' i timer e gli eventi protetti scattano come dal sistema
    Public Sub Scatta(ByVal timer As System.Windows.Forms.Timer)
        Esegui(Sub() Chiama(timer, "OnTick", EventArgs.Empty))
    End Sub

End Module
