Imports System.IO
Imports Scadenziario

' il server del produttore sostituito da stubs/Server, raggiunto attraverso http_proxy (127.0.0.1:8642)
<Collection("Programma")>
<TestCaseOrderer("Scadenziario.Tests.Alfabetico", "Scadenziario.Tests")>
Public Class ServerTest
    Implements IDisposable

    ''' <summary>
    ''' A unique folder under the temp directory, so each test-class instance gets its own version
    ''' list, revoked list, request log and reports, and counts from one test never leak into
    ''' another.
    ''' </summary>
    Private ReadOnly dati As String = Path.Combine(Path.GetTempPath(), "server-" & Guid.NewGuid.ToString("N"))
    Private server As Process

    ''' <summary>
    ''' The version file is seeded with 2.01, the version the app reports (see the updater arguments
    ''' and the bug report), so the first update check finds nothing newer; the empty revoked list
    ''' means no code is revoked until a test writes one.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(dati)
        File.WriteAllText(Path.Combine(dati, "versioni.txt"), "Scadenziario=2.01" & vbLf)
        File.WriteAllText(Path.Combine(dati, "revocati.txt"), "")
        Avviaserver()
    End Sub

    Private Sub Avviaserver()
        server = Process.Start(New ProcessStartInfo("mono", "ServerFenriVel.exe 8642 " & dati) With {.UseShellExecute = False, .WorkingDirectory = apppath, .RedirectStandardOutput = True})
        ' Blocks until the stub writes its first output line, so the tests do not send requests
        ' before that point.
        server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The HasExited guard lets this run twice: once explicitly, to simulate a stopped server,
        ' and again when the framework disposes the test after the restart.
        If Not server.HasExited Then server.Kill()
        server.WaitForExit()
    End Sub

    ''' <summary>
    ''' Counts lines of the request log, assuming one line per request; it returns 0 while no
    ''' request has been logged yet.
    ''' </summary>
    Private Shared Function Richieste(ByVal dati As String) As Integer
        Dim log = Path.Combine(dati, "richieste.log")
        Return If(File.Exists(log), File.ReadAllLines(log).Length, 0)
    End Function

    <Fact>
    Public Sub CercaAggiornamenti()
        Dim f = Avvia()
        Lancia(Sub() f.CercaAggiornamentiToolStripMenuItem.PerformClick())
        Assert.Equal("Nessun aggiornamento disponibile", Rispondi())
        ' una versione nuova: si chiede e si avvia updater.exe
        File.WriteAllText(Path.Combine(dati, "versioni.txt"), "Scadenziario=2.02" & vbLf)
        ' The old log is deleted first, so the wait below only succeeds once the updater started
        ' by this click has written its arguments.
        Dim log = apppath & "updater.log"
        If File.Exists(log) Then File.Delete(log)
        Lancia(Sub() f.CercaAggiornamentiToolStripMenuItem.PerformClick())
        Assert.Equal("Sono disponibili aggiornamenti di Scadenziario, installarli ora?", Rispondi(DialogResult.Yes))
        Condizione(Function() File.Exists(log))
        ' The expected arguments are the update address, the app name, the current version 2.01,
        ' and the registration name with spaces turned into underscores, so it stays one argument.
        Assert.Equal(Trim("http://www.fenrivel.it/autoupdate Scadenziario 2.01 " & Replace(appReg, " ", "_")), File.ReadAllText(log).Trim())
        ' server spento
        Dispose()
        Lancia(Sub() f.CercaAggiornamentiToolStripMenuItem.PerformClick())
        Assert.StartsWith("Impossibile cercare aggiornamenti", Rispondi())
        ' Restarts the server so that the final Dispose has a process to wait on.
        Avviaserver()
    End Sub

    <Fact>
    Public Sub ControlloAutomaticoUnaVoltaAlGiorno()
        Dim f = Avvia()
        Dim chiave = "HKCU\Software\FenriVel\Scadenziario\LastUpdateCheck"
        ' Yesterday's date makes the timer tick due for a check; after it, the key must hold
        ' today's date.
        CreateKey(chiave, Now.Date.AddDays(-1).ToString)
        Scatta(f.Timer4)
        Condizione(Function() Richieste(dati) = 1)
        Assert.Equal(Now.Date.ToString, ReadKey(chiave))
        Threading.Thread.Sleep(1000)
        ' The versions match, so the automatic check must stay silent.
        Assert.True(NessunMessaggio())
        ' gia' fatto oggi
        Scatta(f.Timer4)
        ' The pause gives any wrongly sent second request time to reach the log before counting.
        Threading.Thread.Sleep(1000)
        Assert.Equal(1, Richieste(dati))
    End Sub

    <Fact>
    Public Sub LicenzaRevocata()
        Dim f = Avvia()
        Dim chiave = "HKCU\Software\FenriVel\Scadenziario\reg-code"
        ' un codice qualunque (non valido per CheckLicenza) che il server ha revocato
        File.WriteAllText(Path.Combine(dati, "revocati.txt"), "ABCD1234=La licenza di Mario Rossi è stata revocata." & vbLf)
        CreateKey(chiave, "ABCD1234")
        ' The registration code is shared state, so it is restored in Finally even when an
        ' assertion fails.
        Dim prima = regCode
        regCode = "ABCD1234"
        Try
            Lancia(Sub() f.CercaAggiornamentiToolStripMenuItem.PerformClick())
            Assert.Equal("La licenza di Mario Rossi è stata revocata.", Rispondi())
            ' The app must delete the key, so reading it falls back to the default "None".
            Assert.Equal("None", ReadKey(chiave, "None"))
        Finally
            regCode = prima
            DeleteKey(chiave)
        End Try
    End Sub

    <Fact>
    Public Sub SegnalaBugAlServer()
        Dim f = Avvia()
        Lancia(Sub() f.SegnalaBugToolStripMenuItem.PerformClick())
        Dim s = Attendi(Of SegnalaBug)()
        Lancia(Sub() s.Button1.PerformClick())
        Assert.Equal("Descrivere il problema prima di inviare la segnalazione", Rispondi())
        ' An empty description is rejected locally without contacting the server.
        Assert.Equal(0, Richieste(dati))
        Esegui(Sub() s.TextBox1.Text = "Perché la stampa è spostata" & vbCrLf & "più in basso")
        Lancia(Sub() s.Button1.PerformClick())
        Assert.Equal("Segnalazione inviata, grazie", Rispondi())
        ' Single also asserts that exactly one report file was stored.
        Dim testo = File.ReadAllText(Directory.GetFiles(Path.Combine(dati, "segnalazioni")).Single())
        Assert.Contains("app: Scadenziario", testo)
        Assert.Contains("ver: 2.01", testo)
        Assert.Contains("Perché la stampa è spostata" & vbCrLf & "più in basso", testo)
    End Sub

    <Fact>
    Public Sub RemoteDBEseguitoSulServer()
        Avvia()
        Dim db As New RemoteDB
        db.ServerUrl = "http://www.fenrivel.it/remotedb"
        db.DbName = "prova"
        db.Execute("create table clienti (id integer, nome text)")
        ' & e + nel testo della sql
        Esegui(Sub() db.Execute("insert into clienti values (1, 'Rossi & Figli + C.')"))
        db.Execute("insert into clienti values (2, 'Niccolò')")
        ' nessun record: i campi si contano
        Assert.Equal(2, db.Execute("select id, nome from clienti where id = 9").fields.count)
        Dim rs = db.Execute("select id, nome from clienti order by id")
        ' un secondo recordset aperto non cambia il primo
        Dim altro = db.Execute("select nome from clienti where id = 2")
        Assert.False(rs.eof)
        Assert.Equal("nome", rs.fields(1).name)
        Assert.Equal("Rossi & Figli + C.", rs("nome").value)
        ' A numeric string selects a field by position, and values come back as strings.
        Assert.Equal("1", rs("0").value)
        Assert.Equal("Niccolò", altro("nome").value)
        rs.MoveNext()
        ' Field lookup ignores case.
        Assert.Equal("Niccolò", rs("NOME").value)
        rs.MoveNext()
        Assert.True(rs.eof)
        ' una sql sbagliata mostra l'errore del server
        Lancia(Sub() db.Execute("select * from fornitori"))
        Assert.StartsWith("REMOTE DB", Rispondi())
    End Sub

End Class
