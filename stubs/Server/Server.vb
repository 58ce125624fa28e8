' Sostituto del server web del produttore (www.fenrivel.it), raggiunto dal programma attraverso http_proxy.
' Ascolta solo su 127.0.0.1 e risponde dai suoi file, riletti a ogni richiesta, nella cartella dei dati:
'   versioni.txt   "programma=versione" per riga: la versione piu' recente offerta
'   revocati.txt   "codice=messaggio" per riga: i codici di registrazione revocati
'   segnalazioni\  le segnalazioni di bug ricevute, una per file
'   db\nome.db     le basi di dati SQLite di RemoteDB
'   richieste.log  le richieste ricevute
' Uso: ServerFenriVel.exe [porta] [cartella dei dati]   (8642 e "dati" accanto al programma)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Web
Imports Mono.Data.Sqlite

''' <summary>
''' Handles one connection at a time: Main accepts a client and passes its stream to Servi, which
''' reads the request line, the headers and a body of Content-Length characters. It then picks the
''' handler from the path: Aggiornamento for /autoupdate, Segnalazione for /segnalabug, and RemoteDB
''' for any other path. Servi sends back the handler's text with a 200 status and then the
''' connection is closed. When a handler throws, for example because Double.Parse cannot read the
''' ver value, the message is printed to the console and the client gets no reply. RemoteDB catches
''' its own SQLite errors and returns them as text instead.
''' </summary>
Module Server

    Private cartella As String

    Sub Main(ByVal args() As String)
        Dim porta As Integer = If(args.Length > 0, CInt(args(0)), 8642)
        cartella = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "dati"))
        Directory.CreateDirectory(Path.Combine(cartella, "segnalazioni"))
        Directory.CreateDirectory(Path.Combine(cartella, "db"))
        If Not File.Exists(Path.Combine(cartella, "versioni.txt")) Then File.WriteAllText(Path.Combine(cartella, "versioni.txt"), "Scadenziario=2.01" & vbLf)
        If Not File.Exists(Path.Combine(cartella, "revocati.txt")) Then File.WriteAllText(Path.Combine(cartella, "revocati.txt"), "")
        Dim ascolto As New TcpListener(IPAddress.Loopback, porta)
        ascolto.Start()
        Console.WriteLine("Server in ascolto su 127.0.0.1:" & porta & ", dati in " & cartella)
        Do
            Dim cliente As TcpClient = ascolto.AcceptTcpClient()
            Try
                Servi(cliente.GetStream())
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            cliente.Close()
        Loop
    End Sub

    ' una richiesta HTTP (anche con l'indirizzo intero, come la manda un proxy) e la sua risposta
    Private Sub Servi(ByVal flusso As NetworkStream)
        Dim lettore As New StreamReader(flusso, Encoding.GetEncoding("iso-8859-1"))
        Dim prima As String = lettore.ReadLine()
        If prima Is Nothing Then Exit Sub
        Dim lunghezza As Integer = 0
        Dim riga As String = lettore.ReadLine()
        Do While riga <> ""
            If riga.ToLower.StartsWith("content-length:") Then lunghezza = CInt(Trim(Mid(riga, 16)))
            riga = lettore.ReadLine()
        Loop
        Dim corpo(lunghezza - 1) As Char
        Dim letti As Integer = 0
        Do While letti < lunghezza
            Dim n As Integer = lettore.Read(corpo, letti, lunghezza - letti)
            If n = 0 Then Exit Do
            letti += n
        Loop
        Dim indirizzo As String = Split(prima, " ")(1)
        Dim percorso As String = If(indirizzo.StartsWith("http"), New Uri(indirizzo).AbsolutePath, Split(indirizzo, "?")(0))
        Dim query As String = If(InStr(indirizzo, "?") > 0, Mid(indirizzo, InStr(indirizzo, "?") + 1), "")
        File.AppendAllText(Path.Combine(cartella, "richieste.log"), Now.ToString("s") & " " & prima & vbLf)
        Dim risposta As String
        Select Case percorso.ToLower
            Case "/autoupdate"
                risposta = Aggiornamento(Valori(query, Encoding.UTF8))
            Case "/segnalabug"
                risposta = Segnalazione(Valori(New String(corpo), Encoding.UTF8))
            Case Else
                risposta = RemoteDB(Valori(New String(corpo), Encoding.GetEncoding("iso-8859-1")))
        End Select
        Dim dati() As Byte = Encoding.GetEncoding("iso-8859-1").GetBytes(risposta)
        Dim testa As String = "HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/plain" & vbCrLf & "Content-Length: " & dati.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
        Dim t() As Byte = Encoding.ASCII.GetBytes(testa)
        flusso.Write(t, 0, t.Length)
        flusso.Write(dati, 0, dati.Length)
        flusso.Flush()
    End Sub

    ' i valori come li scrive chi li manda: WebClient (indirizzo, UploadValues) in UTF-8, RemoteDB in iso-8859-1
    Private Function Valori(ByVal testo As String, ByVal codifica As Encoding) As Dictionary(Of String, String)
        Dim ris As New Dictionary(Of String, String)
        For Each coppia In Split(testo, "&")
            If InStr(coppia, "=") = 0 Then Continue For
            ris(Split(coppia, "=")(0)) = HttpUtility.UrlDecode(Mid(coppia, InStr(coppia, "=") + 1), codifica)
        Next
        Return ris
    End Function

    ' "chiave=valore" per riga
    Private Function Elenco(ByVal nome As String) As Dictionary(Of String, String)
        Dim ris As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each riga In File.ReadAllLines(Path.Combine(cartella, nome))
            If InStr(riga, "=") > 0 Then ris(Trim(Split(riga, "=")(0))) = Trim(Mid(riga, InStr(riga, "=") + 1))
        Next
        Return ris
    End Function

    Private Function Aggiornamento(ByVal v As Dictionary(Of String, String)) As String
        Dim app As String = If(v.ContainsKey("app"), v("app"), "")
        Dim ver As String = If(v.ContainsKey("ver"), v("ver"), "0")
        ' appreg: "codice - intestatario"
        Dim codice As String = Trim(Split(If(v.ContainsKey("appreg"), v("appreg"), ""), " - ")(0))
        Dim revocati = Elenco("revocati.txt")
        If codice <> "" AndAlso revocati.ContainsKey(codice) Then
            ' Update.URLDecode legge ogni %XX come un carattere: il messaggio va in iso-8859-1
            Return "KILL LICENSE " & codice & vbCrLf & HttpUtility.UrlEncode(revocati(codice), Encoding.GetEncoding("iso-8859-1"))
        End If
        Dim versioni = Elenco("versioni.txt")
        Dim inv = System.Globalization.CultureInfo.InvariantCulture
        If versioni.ContainsKey(app) AndAlso Double.Parse(versioni(app), inv) > Double.Parse(ver, inv) Then
            Return "UPDATE AVAILABLE"
        End If
        Return "NO UPDATE"
    End Function

    Private Function Segnalazione(ByVal v As Dictionary(Of String, String)) As String
        If Not v.ContainsKey("testo") OrElse Trim(v("testo")) = "" Then Return "ERRORE: segnalazione vuota"
        Dim nome As String = Path.Combine(cartella, "segnalazioni", Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt")
        File.WriteAllText(nome, "app: " & v("app") & vbLf & "ver: " & v("ver") & vbLf & "appreg: " & v("appreg") & vbLf & vbLf & v("testo") & vbLf)
        Return "OK"
    End Function

    ' RemoteDB: campi separati da ~, record chiusi da |-, poi <br>Status:ok<br>
    Private Function RemoteDB(ByVal v As Dictionary(Of String, String)) As String
        Dim sql As String = Replace(If(v.ContainsKey("sql"), v("sql"), ""), "vbcrlf", vbCrLf)
        Dim nome As String = If(v.ContainsKey("db"), v("db"), "")
        If nome = "" OrElse nome.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse nome.Contains("..") Then Return "REMOTE DB error: nome del database non valido"
        Dim massimoCampi As Integer = If(v.ContainsKey("f") AndAlso IsNumeric(v("f")), CInt(v("f")), 255)
        Dim massimoRecord As Integer = If(v.ContainsKey("r") AndAlso IsNumeric(v("r")), CInt(v("r")), Integer.MaxValue)
        Dim ris As New StringBuilder
        Try
            Using cn As New SqliteConnection("Data Source=" & Path.Combine(cartella, "db", nome & ".db") & ";Version=3")
                cn.Open()
                Using cmd As SqliteCommand = cn.CreateCommand()
                    cmd.CommandText = sql
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Dim campi As Integer = Math.Min(r.FieldCount, massimoCampi)
                        If campi > 0 Then
                            Dim nomi As New List(Of String)
                            For i = 0 To campi - 1
                                nomi.Add(r.GetName(i))
                            Next
                            ris.Append(String.Join("~", nomi)).Append("|-")
                            Dim n As Integer = 0
                            Do While n < massimoRecord AndAlso r.Read()
                                Dim campo As New List(Of String)
                                For i = 0 To campi - 1
                                    campo.Add(If(r.IsDBNull(i), "", Convert.ToString(r.GetValue(i), System.Globalization.CultureInfo.InvariantCulture)))
                                Next
                                ris.Append(String.Join("~", campo)).Append("|-")
                                n += 1
                            Loop
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Return "REMOTE DB error: " & ex.Message
        End Try
        Return ris.ToString() & "<br>Status:ok<br>"
    End Function

End Module
