Imports System.Net
Imports System.IO


''' <summary>
''' Asks an update server over HTTP about the running application, on a background thread.
''' checkUpdate stores its arguments in module fields and starts check. check first swaps in a newly
''' delivered updater, then sends the query and URL-decodes the reply. The first line of the reply
''' decides the next step: a license removal, an offer to start updater.exe, or a "no update"
''' notice. Each call overwrites the shared fields.
''' </summary>
Module Update

    Private _server As String
    Private _nomeapp As String
    Private _versione As String
    Private _appreg As String
    Private _status As String
    ''' <summary>
    ''' When True, the "no update" and connection-failure messages are suppressed.
    ''' </summary>
    Private _h As Boolean
    Public Sub checkUpdate(ByVal server As String, ByVal nomeapp As String, ByVal versione As String, ByVal appreg As String, Optional ByVal status As String = "", Optional ByVal h As Boolean = False)

        _server = server
        _nomeapp = nomeapp
        _versione = versione
        _appreg = appreg
        _status = status
        _h = h

        ' The thread entry point takes no arguments, so the values must be stored in the fields
        ' before Start.
        Dim tc As New System.Threading.Thread(AddressOf check)
        tc.Start()
    End Sub
    Private Sub check()
        UpdateUpdater()
        ' Any error after this line ends at the failure message, including a reply with fewer
        ' lines than the code reads.
        On Error GoTo ex
        Dim justChecked As String = HttpGet(_server, "app=" & _nomeapp & "&ver=" & _versione & "&appreg=" & _appreg & "&status=" & _status)
        Dim linea() As String = Split(justChecked, vbCrLf)
        If linea(0) = "KILL LICENSE " & regCode Then
            Call DeleteKey("HKCU\Software\FenriVel\Scadenziario\reg-code")
            Dim a As String = Replace(linea(1), "<br>", vbCrLf)
            If a <> "" Then MsgBox(a, MsgBoxStyle.Information, "Scadenziario")
            Exit Sub
        End If
        If linea(0) = "UPDATE AVAILABLE" Then
            If MsgBox("Sono disponibili aggiornamenti di " & _nomeapp & ", installarli ora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _nomeapp) = MsgBoxResult.No Then Exit Sub
            Dim upd As String = apppath & "updater.exe"
            ' Spaces become underscores so that each value stays a single command-line argument
            ' for the updater.
            Dim vInfo As New ProcessStartInfo(upd, _server & " " & Replace(_nomeapp, " ", "_") & " " & _versione & " " & Replace(appReg, " ", "_"))
            Process.Start(vInfo)
        Else
            If _h = False Then MsgBox("Nessun aggiornamento disponibile", MsgBoxStyle.Information, _nomeapp)
        End If
        ' This exit keeps the success path from falling into the error label.
        Exit Sub
ex:     If _h = False Then MsgBox("Impossibile cercare aggiornamenti. La connessione con il server non è stata possibile", MsgBoxStyle.Information, _nomeapp)
    End Sub


    Private Function HttpGet(ByVal u As String, Optional ByVal Q As String = "") As String
        Dim wc As New WebClient
        wc.Headers.Add("user-agent", "BELSADEX-updater")
        ' "?" is always appended, so an empty Q produces a URL that ends in "?".
        Dim ns As Stream = wc.OpenRead(u & "?" & Q)
        Dim sr As New StreamReader(ns)

        Dim page As String = sr.ReadToEnd
        ns.Close()
        sr.Close()

        Return URLDecode(page)
    End Function
    Private Sub UpdateUpdater()
        On Error Resume Next

        ' Errors are ignored here, so if the delete fails, the rename also fails and upd.exe stays
        ' where it is.
        If File.Exists(apppath & "upd.exe") Then
            Kill(apppath & "updater.exe")
            Rename(apppath & "upd.exe", apppath & "updater.exe")
        End If

    End Sub
    Public Function URLDecode(ByVal StringToDecode As String) As String


        Dim TempAns As String = ""

        Dim CurChr As Integer

        CurChr = 1


        ' Trace of "a%20b": at position 2 the "%" takes "20", Val("&h20") = 32 gives a space, and
        ' the index jumps to 5, producing "a b".
        Do Until CurChr - 1 >= Len(StringToDecode)

            Select Case Mid(StringToDecode, CurChr, 1)


                Case "+"

                    TempAns = TempAns & " "


                Case "%"

                    TempAns = TempAns & Chr(Val("&h" & Mid(StringToDecode, CurChr + 1, 2)))

                    CurChr = CurChr + 2


                Case Else

                    TempAns = TempAns & Mid(StringToDecode, CurChr, 1)


            End Select


            CurChr = CurChr + 1

        Loop


        URLDecode = TempAns

    End Function

End Module
