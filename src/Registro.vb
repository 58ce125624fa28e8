Imports Microsoft.Win32

''' <summary>
''' Thin wrappers over the registry; every routine uses On Error Resume Next, so failures are
''' silently skipped instead of raised.
''' </summary>
Module Registro

    ''' <summary>
    ''' Returns the value names under the key, not its subkeys; the path must start with "hklm\" or
    ''' "hkcu\", in any letter case.
    ''' </summary>
    Function EnumKey(ByVal key As String) As Array

        On Error Resume Next

        Dim folder As RegistryKey
        Dim hive As RegistryKey = Nothing

        ' Lowercasing first lets the prefix checks and the Replace calls match "HKLM\" as well as
        ' "hklm\".
        key = LCase(key)

        If InStr(key, "hklm") Then
            key = Replace(key, "hklm" & "\", "")
            hive = Registry.LocalMachine
        End If

        If InStr(key, "hkcu") Then
            key = Replace(key, "hkcu" & "\", "")
            hive = Registry.CurrentUser
        End If

        ' The key is opened read-only; if it is missing, the next call fails, the error is
        ' skipped, and the function returns Nothing.
        folder = hive.OpenSubKey(key, False)

        EnumKey = folder.GetValueNames
        folder.Close()
    End Function

    Sub CreateKey(ByVal Folder As String, ByVal Value As String)
        ' crea/legge una chiave generica
        On Error Resume Next
        Dim wshell
        wshell = CreateObject("wscript.shell")
        ' Goes through WScript.Shell, whose RegWrite with no type argument stores a string value.
        wshell.RegWrite(Folder, Value)
    End Sub

    Sub CreateIntegerKey(ByVal Folder As String, ByVal Value As Integer)
        ' crea/legge una chiave generica
        On Error Resume Next
        Dim wshell
        wshell = CreateObject("wscript.shell")
        wshell.RegWrite(Folder, Value, "REG_DWORD")
    End Sub

    Function ReadKey(ByVal Value As String, Optional ByVal def As String = "") As String
        ' crea/legge una chiave generica
        On Error Resume Next
        Dim wshell
        Dim res As String
        wshell = CreateObject("wscript.shell")
        ' If RegRead fails, res stays Nothing, which compares equal to "", so a missing value also
        ' yields def.
        res = wshell.RegRead(Value)
        If res = "" Then res = def
        Return res
    End Function

    Sub DeleteKey(ByVal Value As String)
        On Error Resume Next
        Dim WshShell
        WshShell = CreateObject("Wscript.Shell")
        WshShell.RegDelete(Value)
    End Sub

End Module
