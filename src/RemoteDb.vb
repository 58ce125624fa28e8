''' <summary>
''' Sends SQL text to a remote HTTP endpoint and wraps the text reply in a forward-only record set.
''' The caller sets the write-only properties first, then calls Execute, which builds a form-style
''' body holding the query, field limit, database name, a random number, an optional debug flag and
''' the record limit, and posts it through GetHttp. Execute shows a message box when the post fails
''' or the reply contains "REMOTE DB", then keeps only the text before the
''' "&lt;br&gt;Status:ok&lt;br&gt;" marker. RecordSet splits that text into rows on "|-" and into
''' columns on "~", taking the first row as lowercase field names, and _fields exposes those names.
''' GetHttp writes _Error and Execute reads it, so that field carries the failure text between them.
''' </summary>
Class RemoteDB
    Private _debug As Boolean                                         ' permette di recuperare eventuali errori db e stamparli a video
    Private _User As String                                           ' nome utente modificabile dabase
    Private _Pass As String                                           ' pass dell'utente modificabile dabase
    Private _ServerUrl As String                                      ' url del server remoto
    Private _DbName As String                                         ' nomi db modificabile dabase
    Private _Error As String                                          ' stringa di arrivo per l'errore  ( vuota se non ci sono errori )
    Private _ErrorCode As Boolean                                     ' mai utilizzato ( sostituito da _Error )
    Private _MaxFields As Short                                       ' numero massimo di campi / record da tornare al client
    Private _LastAccess As String                                     ' mai utilizzato
    Private _Accesstype As String                                     ' mai utilizzato
    Private _Completed As Boolean                                     ' mai utilizzato
    Private _AccessTime As Double                                     ' mai utilizzato
    Private _ByteSent As Integer                                      ' mai utilizzato
    Private _BytesReceived As Integer                                 ' mai utilizzato
    Private _timeout As Short                                         ' mai utilizzato
    Private _MaxRecords As String                                     ' massimo n. di record da recuperare numero o tutti

    Public WriteOnly Property User() As String
        Set(ByVal value As String)

            _User = value

        End Set
    End Property
    Public WriteOnly Property Pass() As String
        Set(ByVal value As String)

            _Pass = value

        End Set
    End Property
    Public WriteOnly Property ServerUrl() As String
        Set(ByVal value As String)

            _ServerUrl = value

        End Set
    End Property
    Public WriteOnly Property DbName() As String
        Set(ByVal value As String)

            _DbName = value

        End Set
    End Property
    ''' <summary>
    ''' The string is converted to Short on assignment; Execute treats 0 as 255.
    ''' </summary>
    Public WriteOnly Property MaxFields() As String
        Set(ByVal value As String)

            _MaxFields = value

        End Set
    End Property
    Public WriteOnly Property MaxRecords() As String
        Set(ByVal value As String)

            _MaxRecords = value

        End Set
    End Property
    Public WriteOnly Property Debug() As String
        Set(ByVal value As String)

            ' The string is converted to Boolean, so "True" or "False" is expected here.
            _debug = value

        End Set
    End Property

    ''' <summary>
    ''' The SQL is escaped before anything else, and % must go first: escaping &amp; to %26 and then
    ''' % would turn it into %2526.
    ''' </summary>
    Public Function Execute(ByRef sql As String)

        Randomize()

        Dim amp As String = "&"
        Dim END_PARAM As String

        If _MaxFields = 0 Then
            ' An unset limit (0) becomes 255, and the end of the method resets it to 255, so a
            ' MaxFields value lasts for a single call only.
            _MaxFields = 255
        End If

        Dim ris_pacchetto As String
        Dim ris As String
        Dim ris_trovato As String

        Dim rs

        END_PARAM = "sql=" & Replace(Replace(Replace(sql, "%", "%25"), "&", "%26"), "+", "%2B") & amp
        END_PARAM = END_PARAM & "f=" & _MaxFields & amp
        END_PARAM = END_PARAM & "db=" & _DbName & amp
        ' Randomize seeds from the timer, so the x parameter differs from call to call.
        END_PARAM = END_PARAM & "x=" & 1000000000000.0# * Rnd() & amp

        If _debug Then
            END_PARAM = END_PARAM & "debug=true" & amp
        End If

        ' numero massimo di records da restituire
        END_PARAM = END_PARAM & "r=" & _MaxRecords

        ' GetHttp returns "ERRORE" on failure and stores the exception text in _Error, which the
        ' next message box shows.
        ris_pacchetto = GetHttp(_ServerUrl, END_PARAM)

        'errore di connessione ( 'nessuna risposta dal server '           )
        If ris_pacchetto = "ERRORE" Then
            MsgBox("Impossibile connettersi al server" & vbNewLine & _Error, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Scadenziario")
        End If

        ' errore è stato generato ( 'errore'                      )
        If InStr(ris_pacchetto, "REMOTE DB") Then
            ' se ci sono errori stampa un MessageBox con l'errore
            MsgBox(ris_pacchetto, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Scadenziario")
        End If

        ' InStr returns 0 when the marker is missing, so ris is -1 and the reply is replaced by
        ' "eof"; otherwise only the text before the marker is kept.
        ris = InStr(ris_pacchetto, "<br>Status:ok<br>") - 1

        If ris = -1 Then ris_pacchetto = "eof" Else ris_pacchetto = Mid(ris_pacchetto, 1, ris)

        rs = New RecordSet()
        rs.data = ris_pacchetto
        If ris_pacchetto = "eof" Then
            rs._eof = True
            ' Both flags are set because MoveNext later changes only eof, while _fields.count
            ' reads _eof.
            rs.eof = True
        Else
            rs.eof = False
            rs._eof = False
        End If
        _MaxFields = 255

        rs.splitta()

        Return rs

    End Function

    ''' <summary>
    ''' A forward-only cursor over the reply text; data must be filled in before splitta is called.
    ''' </summary>
    Public Class RecordSet
        Public data As String                                 ' qui arriva il recorset

        Public eof As Boolean
        Private pos As Double
        Private record As System.Array

        Public fields As New _fields(Me)

        Friend cmp() As String                                 ' array per salvare temporaneamente il record
        Friend fname() As String                               ' nome dei campi presi dal recordset

        Public _eof As Boolean

        Public Structure valore
            Public value As String
        End Structure

        ''' <summary>
        ''' A numeric ID picks a column by position in the current row; any other ID is lowercased
        ''' and matched against the field names, and a name that matches nothing leaves value as
        ''' Nothing.
        ''' </summary>
        Default Public ReadOnly Property field(ByVal fieldID As String) As valore
            Get
                Dim i As Integer
                Dim V As Double
                Dim culture As System.IFormatProvider = Nothing

                Dim fl As valore
                fieldID = LCase(fieldID)

                If Double.TryParse(fieldID, _
                       System.Globalization.NumberStyles.Integer, _
                       culture, V) Then

                    ' The numeric string indexes cmp directly, so "0" is the first column of the
                    ' current row.
                    fl.value = cmp(fieldID)

                Else
                    For i = 0 To UBound(fname)
                        If fieldID = fname(i) Then
                            fl.value = cmp(i)
                            Exit For
                        End If
                    Next
                End If
                Return fl
            End Get
        End Property

        ''' <summary>
        ''' Starts reading from the top: it splits the rows, then reads the header and loads the
        ''' first data row through MoveNext.
        ''' </summary>
        Public Sub splitta()

            pos = 0
            ' separa eventuali records
            record = Split(data, "|-")

            ' rileva che ci sono stati restituiti almeno i campi!
            If UBound(record) = 0 Then
                ' A reply with no "|-" separator, such as the "eof" placeholder, gives a single
                ' element, so no data row is available.
                Me.eof = True
                _eof = True
                Exit Sub
            End If

            Me.MoveNext()
        End Sub

        ''' <summary>
        ''' At position 0 it reads the header row into fname, then steps forward; the last split
        ''' element is never read as a row. For "a~b|-1~2|-3~4|-", UBound is 3: position 1 loads
        ''' "1~2", position 2 loads "3~4", and position 3 sets eof.
        ''' </summary>
        Public Sub MoveNext()
            ' recupera il nome dei campi ( solo al primo record )
            If pos = 0 Then
                fname = Split(LCase(record(pos)), "~")
            End If

            ' aumenta il record
            pos = pos + 1

            ' intercetta il fine dell'array
            If pos > UBound(record) - 1 Then
                ' Only eof is set here, so _eof stays False and fields.count still reports the
                ' header after the last row.
                Me.eof = True
                Exit Sub
            End If

            cmp = Split(record(pos), "~")

        End Sub

        ''' <summary>
        ''' Resetting pos to 0 makes MoveNext read the header again and reload the first data row.
        ''' </summary>
        Public Sub MoveFirst()
            pos = 0
            Me.MoveNext()
        End Sub

    End Class

    ''' <summary>
    ''' Read-only view of the header names held by its parent RecordSet.
    ''' </summary>
    Public Class _fields
        Private rs As RecordSet

        Public Sub New(ByVal rs As RecordSet)
            Me.rs = rs
        End Sub

        Public Structure valore
            Public name As String
        End Structure

        Default Public ReadOnly Property field(ByVal fieldID As Integer) As valore
            Get

                Dim fl As New valore
                fl.name = rs.fname(fieldID)

                Return fl
            End Get
        End Property

        Public ReadOnly Property count() As Integer
            Get
                Dim ris As Integer = 0

                ' When the reply had no usable data, fname may never have been filled, so _eof
                ' guards the UBound call.
                If rs._eof = False Then ris = UBound(rs.fname) + 1

                Return ris
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Posts the body as form data and decodes the reply as ISO-8859-1; any exception jumps to L0
    ''' and returns "ERRORE".
    ''' </summary>
    Private Function GetHttp(ByVal url As String, Optional ByVal QueryString As String = "") As String

        Dim result As String

        ' in caso di errori ritorna una stringa di errore
        result = "ERRORE"

        On Error GoTo L0

        Dim Client As New System.Net.WebClient()
        ' Set content type
        Client.Headers.Add("Content-Type", "application/x-www-form-urlencoded")

        ' simboli da sostituire temporaneamente perche creano casini
        QueryString = Replace(QueryString, vbNewLine, "vbcrlf")
        ' These replacements run after Execute has escaped the SQL, so a line break reaches the
        ' server as the literal text "vbcrlf".
        QueryString = Replace(QueryString, " ", "%20")

        Dim bytes() As Byte
        Dim responseData() As Byte
        bytes = System.Text.Encoding.GetEncoding("iso-8859-1").GetBytes(QueryString)
        responseData = Client.UploadData(url, "POST", bytes)
        result = System.Text.Encoding.GetEncoding("iso-8859-1").GetString(responseData) ' Decode 

        Return result

L0:
        _Error = Err.Description
        Return result

    End Function


    Private Function URLDecode(ByVal StringToDecode As String) As String
        Dim UseThisString As String

        UseThisString = StringToDecode

        Return UseThisString

    End Function

    ''' <summary>
    ''' Digits, ASCII letters and "=" pass through unchanged; a space becomes "+" or "%20", and any
    ''' other character becomes "%" plus its hex code, so "a b" gives "a%20b".
    ''' </summary>
    Private Function URLEncode(ByVal StringToEncode As String, Optional ByVal UsePlusRatherThanHexForSpace As Boolean = False) As String
        Dim TempAns As String

        Dim CurChr As Integer

        CurChr = 1

        Do Until CurChr - 1 = Len(StringToEncode)
            Select Case Asc(Mid(StringToEncode, CurChr, 1))
                Case 48 To 57, 65 To 90, 97 To 122, 61 '0-9, a-z, A-Z,=
                    TempAns = TempAns & Mid(StringToEncode, CurChr, 1)
                Case 32 '[space]
                    If UsePlusRatherThanHexForSpace = True Then
                        TempAns = TempAns & "+"
                    Else
                        TempAns = TempAns & "%" & Hex(32)
                    End If
                Case Else
                    TempAns = TempAns & "%" & Hex(Asc(Mid(StringToEncode, CurChr, 1)))
            End Select

            CurChr = CurChr + 1
        Loop

        URLEncode = TempAns
    End Function

End Class
