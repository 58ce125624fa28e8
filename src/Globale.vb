Imports System.IO

Module Globale

    Public sql As String
    Public rs As Object
    Public refr As Boolean = False

    ' colori delle liste
    Public color1 As Color = Color.Black          ' passato
    Public color2 As Color = Color.Gray           ' non attivo
    Public color3 As Color = Color.Blue           ' futuro
    Public color4 As Color = Color.Red            ' saldo negativo o memo in scadenza
    Public color5 As Color = Color.White          ' testo della riga "Saldo ad Oggi"
    Public color6 As Color = Color.SteelBlue      ' sfondo della riga "Saldo ad Oggi"
    Public colorEvidenziatore As Color = Color.Yellow

    Public regCode As String = ""
    Public appReg As String = ""
    Public apppath As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar
    Public Registered As Boolean = False
    Public osexit As Boolean = False

    ' contatori della stampa
    Public Margineleft As Integer
    Public righe As Integer
    Public pointer As Integer
    Public vpos As Integer
    Public b As Integer

    Public Sub Main()
        ' secondo avvio: fa ricomparire la finestra del programma gia' aperto
        If AltraIstanza() Then
            CreateKey("HKCU\Software\FenriVel\Scadenziario\popup", "1")
            Exit Sub
        End If
        ' primo avvio: inizio del periodo di prova
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\FirstRun", "") = "" Then
            CreateKey("HKCU\Software\FenriVel\Scadenziario\FirstRun", Now)
        End If
        If ReadKey("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileFindBandHook2", "") = "" Then
            CreateKey("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileFindBandHook2", "{" & SHA1(CInt(Now.Date.ToOADate) & "Scadenziario") & "}")
        End If
        CheckLicenza()
        regCode = ReadKey("HKCU\Software\FenriVel\Scadenziario\reg-code", "")
        appReg = ReadKey("HKCU\Software\FenriVel\Scadenziario\reg-to", "")
        Application.Run(New Form1)
    End Sub

    ' un altro processo del programma: con lo stesso nome o, sotto Mono (processi "mono-sgen"),
    ' con lo stesso eseguibile caricato
    Private Function AltraIstanza() As Boolean
        Dim questo As Process = Process.GetCurrentProcess
        Dim exe As String = Path.GetFileName(Application.ExecutablePath)
        For Each p As Process In Process.GetProcesses()
            Try
                If p.Id = questo.Id Then Continue For
                If p.ProcessName = questo.ProcessName Then Return True
                If Not p.ProcessName.StartsWith("mono") Then Continue For
                For Each m As ProcessModule In p.Modules
                    If m.ModuleName = exe Then Return True
                Next
            Catch
            End Try
        Next
        Return False
    End Function

    Public Function EseguiSql(ByVal query As String, ByVal ParamArray valori() As Object) As Object
        ' query vuota: esegue la sql globale; ^ sta per l'apice, gli apici gia' presenti si raddoppiano
        ' (il testo scritto dall'utente passa come valore)
        If query = "" Then query = sql
        query = Replace(Replace(query, "'", "''"), "^", "'")
        Dim cn
        cn = CreateObject("ADODB.Connection")
        cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & apppath & "scadenziario.mdb")
        If valori.Length = 0 Then
            Return cn.Execute(query)
        End If
        ' i valori passano come parametri ?
        Dim cmd
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = cn
        cmd.CommandText = query
        Return cmd.Execute(, valori)
    End Function

    Public Function SHA1(ByVal testo As String) As String
        If testo Is Nothing Then testo = ""
        Dim hash() As Byte = System.Security.Cryptography.SHA1.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(testo))
        Dim ris As String = ""
        For Each x As Byte In hash
            ris = ris & x.ToString("x2")
        Next
        Return ris
    End Function

    Public Sub Sleep(ByVal ms As Integer)
        System.Threading.Thread.Sleep(ms)
    End Sub

    Public Function IsRunning(ByVal nome As String) As Boolean
        Return Process.GetProcessesByName(nome).Length > 0
    End Function

    ' importo scritto all'italiana ("1.234,50"); vuoto vale 0
    Public Function LeggiImporto(ByVal testo As String, ByRef valore As Double) As Boolean
        valore = 0
        If Trim(testo) = "" Then Return True
        If Not IsNumeric(testo) Then Return False
        valore = CDbl(testo)
        Return True
    End Function

    Public Sub CompattaDB()
        ' compatta in un nuovo file e lo mette al posto del vecchio
        Dim db As String = apppath & "scadenziario.mdb"
        Dim nuovo As String = apppath & "scadenziario.tmp"
        If File.Exists(nuovo) Then Kill(nuovo)
        Dim jro
        jro = CreateObject("JRO.JetEngine")
        jro.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & db, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & nuovo)
        Kill(db)
        Rename(nuovo, db)
        MsgBox("Database compattato e ripristinato", MsgBoxStyle.Information, "Scadenziario")
    End Sub

End Module
