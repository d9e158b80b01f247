' Checks a license key against a code derived from it, tracks a 15-day evaluation period in
' application settings, and carries settings across upgrades. Each check returns an exception
' message, or an empty string on success, and passes its result back through ByRef arguments.
Imports System.Security.Cryptography
Imports System.Text
Public Class ClassActivation
    ''' <summary>
    ''' The first two characters are read as hex digits (0–15) and used as indexes into str, and the
    ''' characters found there are prepended in reverse order. For a key starting "3A", str(10) then
    ''' str(3) go in front. The result is the first 20 uppercase hex characters of the MD5 digest of
    ''' that text.
    ''' </summary>
    Public Function GetHashMod(str As String) As String
        Dim v1, v2 As Char
        v1 = str(0)
        v2 = str(1)
        Dim i1, i2 As Integer
        i1 = Convert.ToInt32(v1, 16)
        i2 = Convert.ToInt32(v2, 16)
        Dim strMod = str(i2) & str(i1) & str
        Using md5 = System.Security.Cryptography.MD5.Create
            Dim bHash = md5.ComputeHash(Encoding.UTF8.GetBytes(strMod))
            Dim sb As New StringBuilder
            Dim i As Integer
            For i = 0 To bHash.Length - 1
                sb.Append(bHash(i).ToString("X2"))
            Next
            Return Left(sb.ToString, 20)
        End Using
    End Function
    ''' <summary>
    ''' lValid becomes True only when the key is 34 characters long, has "SC1" at positions 5–7, and
    ''' its GetHashMod result equals cCode. Any failure, including a null key, returns the message
    ''' instead.
    ''' </summary>
    Public Function CheckLicense(lKey As String, cCode As String, ByRef lValid As Boolean) As String
        Dim ErrMsg = ""
        lValid = False
        Try
            If lKey.Length <> 34 Then
                Throw New Exception("Invalid License")
            End If
            If lKey.Substring(5, 3) <> "SC1" Then
                Throw New Exception("Invalid License")
            End If

            Dim strHash As String
            strHash = GetHashMod(lKey)
            If strHash <> cCode Then
                Throw New Exception("Invalid License")
            End If
            lValid = True
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return ErrMsg
    End Function

    ''' <summary>
    ''' InstDate holds the seconds from a fixed date to the install day, and an empty or unreadable
    ''' value starts a new trial. Otherwise 4 elapsed days (345600 seconds) leaves 11 days.
    ''' </summary>
    Public Function CheckEvalStatus(ByRef evalValid As Boolean, ByRef daysLeft As Integer) As String
        Dim ErrMsg = ""
        Dim DefDate = New DateTime(1969, 6, 16)
        Dim curSeconds As ULong
        Dim idDate As DateTime
        Dim instSeconds As ULong
        Dim evalDays = 15
        evalValid = False
        Try
            Dim ldate As String
            ldate = My.Settings.InstDate.Trim
            idDate = DateTime.Now.Date
            curSeconds = (idDate - DefDate).TotalSeconds
            daysLeft = 0
            If ldate = "" Then
                evalValid = True
                My.Settings.InstDate = curSeconds.ToString
                daysLeft = evalDays
            Else
                Try
                    instSeconds = CType(ldate, Long)
                    If curSeconds - instSeconds >= 0 And curSeconds - instSeconds <= evalDays * 24 * 60 * 60 Then
                        evalValid = True
                        daysLeft = evalDays - Math.Round((curSeconds - instSeconds) / (24 * 60 * 60), 0)
                    Else
                        evalValid = False
                    End If
                Catch ex As Exception
                    evalValid = True
                    daysLeft = evalDays
                    My.Settings.InstDate = curSeconds.ToString
                End Try

            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return ErrMsg
    End Function
    Public Function CheckUpgrade() As String
        Dim ErrMsg = ""
        Try
            ' Clearing and saving the flag keeps the copy from repeating on later runs.
            If My.Settings.UpgradeRequired Then
                My.Settings.Upgrade()
                My.Settings.UpgradeRequired = False
                My.Settings.Save()
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
        End Try
        Return ErrMsg
    End Function
End Class
