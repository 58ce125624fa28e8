Imports System.Management
Module testlicenza
    Public Const GiorniTrial As Integer = 15
    ''' <summary>
    ''' A missing reg-to or reg-code falls back to "None", so an unregistered install fails the
    ''' comparison. Registered is set only on a match; otherwise the dialog is shown modally.
    ''' </summary>
    Public Sub CheckLicenza()
        Dim code As String = CodiceInstallazione() & "SALT_PLACEHOLDER" & ReadKey("HKCU\Software\FenriVel\Scadenziario\reg-to", "None")
        code = Left(UCase(SHA1(code)), 8)
        If ReadKey("HKCU\Software\FenriVel\Scadenziario\reg-code", "None") = code Then
            Registered = True
        Else
            Dim R As New Registrazione
            R.ShowDialog()
        End If

    End Sub
    Public Function CodiceInstallazione() As String
        On Error Resume Next
        ' The Static value caches the code, so WMI is queried only until a non-empty result is
        ' stored.
        Static src As String = ""
        If src <> "" Then
            Return src
        End If
        Dim serial As String
        Dim R As New clsWMI
        serial = R.Model
        src = Left(UCase(SHA1(serial)), 8)
        Return Left(UCase(SHA1(serial)), 8)
    End Function
    Public Function GetDayLeft() As Int32
        ' The value is compared as a SHA1 hash with its braces stripped.
        Dim tmp1 As String = ReadKey("HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\FileFindBandHook2", "")
        Static DayLeft As Int32 = 0
        tmp1 = Replace(tmp1, "{", "")
        tmp1 = Replace(tmp1, "}", "")
        ' Each i is tried against the stored hash and subtracted from Now.ToOADate as a date
        ' serial. For example, i three days before today gives 12. If nothing matches, the
        ' function ends without Return and yields 0.
        For i = 40000 To 49000
            If tmp1 = SHA1(i & "Scadenziario") Then
                DayLeft = 15 - (Now.ToOADate - i)
                If DayLeft < 0 Or DayLeft > GiorniTrial Then
                    DayLeft = 0
                End If
                Return DayLeft
            End If
        Next

    End Function

End Module
