' Sostituto di ADODB (Connection, Command, Recordset): il motore Jet passa a SQLite attraverso Mono.Data.Sqlite.
' Del dialetto Jet tiene quanto usa il programma: "delete * from", True/False, IIF, le date come numeri OLE
' (lette come Date dalle colonne DATETIME), le colonne BIT lette come Boolean.
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace ADODB

    <ProgId("ADODB.Connection")>
    Public Class Connection
        Friend percorso As String

        ' "Provider=...;Data Source=percorso"
        Public Sub Open(ByVal ConnectionString As String)
            ' This only stores the path; nothing is opened or checked. A missing file therefore
            ' raises no error here, and SQLite creates it at the first Execute, whereas Jet fails
            ' already on Open.
            percorso = FileJet(ConnectionString)
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Return Esegui(CommandText, New Object() {})
        End Function

        ''' <summary>
        ''' Empty in this stub, because each Execute opens and disposes its own SQLite connection;
        ''' ADO's Close ends the open connection.
        ''' </summary>
        Public Sub Close()
        End Sub

        Friend Function Esegui(ByVal testo As String, ByVal valori() As Object) As Recordset
            testo = Text.RegularExpressions.Regex.Replace(testo, "^\s*delete\s+\*\s+from", "delete from", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Using cn As New SqliteConnection("Data Source=" & percorso & ";Version=3")
                cn.Open()
                Using cmd As SqliteCommand = cn.CreateCommand()
                    cmd.CommandText = testo
                    For Each v In valori
                        Dim p As SqliteParameter = cmd.CreateParameter()
                        If TypeOf v Is Date Then v = CDate(v).ToOADate()
                        If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                        p.Value = v
                        cmd.Parameters.Add(p)
                    Next
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Return New Recordset(r)
                    End Using
                End Using
            End Using
        End Function

        Friend Shared Function FileJet(ByVal stringa As String) As String
            For Each parte In Split(stringa, ";")
                If LCase(Trim(Split(parte, "=")(0))) = "data source" Then Return Trim(Mid(parte, InStr(parte, "=") + 1))
            Next
            Return stringa
        End Function
    End Class

    <ProgId("ADODB.Command")>
    Public Class Command
        Public ActiveConnection As Connection
        Public CommandText As String

        ' Parameters: i valori dei ? nell'ordine
        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Parameters As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            ' RecordsAffected and Options are ignored and RecordsAffected is never set, whereas
            ' ADO fills it with the number of records affected.
            Return ActiveConnection.Esegui(CommandText, If(Parameters, New Object() {}))
        End Function
    End Class

    Public Class Recordset
        Private righe As New List(Of Object())
        Private nomi As New List(Of String)
        Private posizione As Integer = 0
        Public ReadOnly Fields As New FieldsCollection(Me)

        Friend Sub New(ByVal r As SqliteDataReader)
            For i = 0 To r.FieldCount - 1
                ' Names are stored lowercased, so Field.Name comes back lowercased, unlike ADO,
                ' which keeps the column's own case.
                nomi.Add(LCase(r.GetName(i)))
            Next
            Do While r.Read()
                Dim riga(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    riga(i) = Valore(r, i)
                Next
                righe.Add(riga)
            Loop
        End Sub

        Private Shared Function Valore(ByVal r As SqliteDataReader, ByVal i As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Select Case UCase(r.GetDataTypeName(i))
                Case "DATETIME"
                    Return Date.FromOADate(r.GetDouble(i))
                Case "BIT"
                    Return Convert.ToBoolean(r.GetValue(i))
            End Select
            Return r.GetValue(i)
        End Function

        Public ReadOnly Property EOF() As Boolean
            Get
                Return posizione >= righe.Count
            End Get
        End Property

        Public Sub MoveNext()
            posizione = posizione + 1
        End Sub

        Public Sub Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal indice As Object) As Field
            Get
                Return Fields(indice)
            End Get
        End Property

        Public Class FieldsCollection
            Private rs As Recordset

            Friend Sub New(ByVal rs As Recordset)
                Me.rs = rs
            End Sub

            Public ReadOnly Property Count() As Integer
                Get
                    Return rs.nomi.Count
                End Get
            End Property

            ' per numero o per nome
            Default Public ReadOnly Property Item(ByVal indice As Object) As Field
                Get
                    Dim i As Integer
                    If TypeOf indice Is String Then i = rs.nomi.IndexOf(LCase(indice)) Else i = CInt(indice)
                    If i < 0 Or i >= rs.nomi.Count Then Throw New IndexOutOfRangeException("Campo non trovato: " & indice)
                    If rs.EOF Then Throw New InvalidOperationException("EOF")
                    Return New Field(rs.nomi(i), rs.righe(rs.posizione)(i))
                End Get
            End Property
        End Class
    End Class

    Public Class Field
        Public ReadOnly Name As String
        Public ReadOnly Value As Object

        Friend Sub New(ByVal nome As String, ByVal valore As Object)
            Name = nome
            Value = valore
        End Sub
    End Class

End Namespace

Namespace JRO

    <ProgId("JRO.JetEngine")>
    Public Class JetEngine
        ' copia compattata della base di dati nel nuovo file
        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
            Dim origine As String = ADODB.Connection.FileJet(SourceConnection)
            Dim destinazione As String = ADODB.Connection.FileJet(Destconnection)
            If IO.File.Exists(destinazione) Then Throw New IO.IOException("Il database " & destinazione & " esiste già")
            Using cn As New SqliteConnection("Data Source=" & origine & ";Version=3")
                cn.Open()
                Using cmd As SqliteCommand = cn.CreateCommand()
                    cmd.CommandText = "VACUUM INTO ?"
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = destinazione})
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace
