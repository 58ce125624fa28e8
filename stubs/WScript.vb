' Sostituto di WScript.Shell: RegRead, RegWrite e RegDelete passano al registro di Mono (Microsoft.Win32.Registry).
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Namespace WScript

    <ProgId("WScript.Shell")>
    Public Class Shell

        ' "HKCU\Software\...\nome": la chiave e il nome del valore
        Private Shared Function Chiave(ByVal percorso As String, ByVal scrittura As Boolean, ByRef nome As String) As RegistryKey
            Dim parti() As String = Split(percorso, "\")
            Dim radice As RegistryKey
            Select Case UCase(parti(0))
                Case "HKCU", "HKEY_CURRENT_USER" : radice = Registry.CurrentUser
                Case "HKLM", "HKEY_LOCAL_MACHINE" : radice = Registry.LocalMachine
                Case "HKCR", "HKEY_CLASSES_ROOT" : radice = Registry.ClassesRoot
                Case "HKU", "HKEY_USERS" : radice = Registry.Users
                Case Else : Throw New ArgumentException("Radice non valida: " & percorso)
            End Select
            nome = parti(UBound(parti))
            Dim sotto As String = String.Join("\", parti, 1, UBound(parti) - 1)
            If scrittura Then Return radice.CreateSubKey(sotto)
            Return radice.OpenSubKey(sotto)
        End Function

        ' Il registro di Mono tiene in memoria le chiavi aperte: lasciata la chiave, la lettura successiva
        ' torna al disco e vede quel che un altro processo ha scritto, come nel registro di Windows.
        Private Shared Sub Lascia(ByVal k As RegistryKey)
            Dim gestore As Type = GetType(Registry).Assembly.GetType("Microsoft.Win32.KeyHandler")
            If gestore IsNot Nothing Then gestore.GetMethod("Drop", New Type() {GetType(RegistryKey)}).Invoke(Nothing, New Object() {k})
            k.Close()
        End Sub

        Public Function RegRead(ByVal Name As String) As Object
            Dim nome As String = ""
            Dim k As RegistryKey = Chiave(Name, False, nome)
            If k Is Nothing Then Throw New ArgumentException("Chiave non trovata: " & Name)
            Dim v As Object = k.GetValue(nome)
            Lascia(k)
            If v Is Nothing Then Throw New ArgumentException("Chiave non trovata: " & Name)
            Return v
        End Function

        Public Sub RegWrite(ByVal Name As String, ByVal Value As Object, Optional ByVal Type As String = "REG_SZ")
            Dim nome As String = ""
            Dim k As RegistryKey = Chiave(Name, True, nome)
            ' Every type except REG_DWORD is written as a string, whereas WScript.Shell also
            ' writes REG_EXPAND_SZ and REG_BINARY values.
            If UCase(Type) = "REG_DWORD" Then
                k.SetValue(nome, CInt(Value), RegistryValueKind.DWord)
            Else
                k.SetValue(nome, CStr(Value), RegistryValueKind.String)
            End If
            k.Flush()
            Lascia(k)
        End Sub

        Public Sub RegDelete(ByVal Name As String)
            Dim nome As String = ""
            Dim k As RegistryKey = Chiave(Name, True, nome)
            ' A name ending in a backslash leaves an empty value name, so this deletes the key's
            ' default value; WScript.Shell deletes the key itself in that case.
            k.DeleteValue(nome)
            k.Flush()
            Lascia(k)
        End Sub

    End Class

End Namespace
