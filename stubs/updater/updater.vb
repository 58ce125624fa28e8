' Sostituto di updater.exe (l'aggiornamento del produttore): non scarica nulla, annota in updater.log
' accanto a se' gli argomenti con cui e' stato avviato (server, programma, versione, intestatario).
Module updater

    Sub Main(ByVal args() As String)
        System.IO.File.AppendAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "updater.log"), String.Join(" ", args) & vbLf)
    End Sub

End Module
