Imports System.Management

''' <summary>
''' Reads the computer model with a WMI query on Win32_ComputerSystem. When several instances come
''' back, the last one wins; when none come back, the result is an empty string.
''' </summary>
Public Class clsWMI

    ' modello del computer, da Win32_ComputerSystem
    Public ReadOnly Property Model() As String
        Get
            Dim ris As String = ""
            Dim ricerca As New ManagementObjectSearcher("SELECT Model FROM Win32_ComputerSystem")
            For Each oggetto As ManagementObject In ricerca.Get()
                ris = oggetto("Model")
            Next
            Return ris
        End Get
    End Property

End Class
