Imports System
Imports System.Linq


''' <summary>
''' Only the first four characters count, so "secret" and "secrXYZ" produce the same key.
''' </summary>
Public Class ClsCrypt
    Private file As String
    ''' <summary>
    ''' Keeps the last password prefix across calls, so an empty password reuses the one from the
    ''' previous call.
    ''' </summary>
    Private keyencdec As String
    Private key, sec, enc, p, cipher As Integer
    Private encode, decode As String

    Public Function EncryptbyPass(ByVal keye As String, ByVal msg As String) As String
        encode = ""

        If keye.Length > 0 Then
            keyencdec = keye.Substring(0, Math.Min(4, keye.Length))
        End If
        If keyencdec Is Nothing Then
            Throw New ArgumentException("A password is required.", NameOf(keye))
        End If
        file = msg
        key = keyEncDecfun(keyencdec)
        ' Steps the key down until checkprime reports no divisor; for "ab", 97+98=195 and 194 are
        ' composite, so the key becomes 193.
        enc = checkprime(key)

        While enc <> 0
            key -= 1
            enc = checkprime(key)

        End While
        For cycle As Integer = 0 To file.Length - 1
            ' Modulo 65536, so the product of any character still fits in a character.
            cipher = CInt(Convert.ToInt64(file(cycle)) * key Mod 65536)
            encode = encode + (Convert.ToChar(cipher))

        Next
        Return encode

    End Function

    Public Function DecryptBypass(ByVal keye As String, ByVal enmsg As String) As String
        decode = ""
        If keye.Length > 0 Then
            keyencdec = keye.Substring(0, Math.Min(4, keye.Length))
        End If
        file = enmsg
        key = keyEncDecfun(keyencdec)
        enc = checkprime(key)

        While enc <> 0
            key -= 1
            enc = checkprime(key)

        End While
        ' Multiplying by the key's inverse modulo 65536 undoes the multiplication; a product that
        ' never wrapped comes back as it did by dividing.
        Dim inverse As Long = 1
        ' Only odd candidates are tried, since an even one times an odd key can never be 1 modulo
        ' 65536; for key 3 the search stops at 43691, turning 195 back into 65.
        While inverse < 65536 AndAlso key * inverse Mod 65536 <> 1
            inverse += 2
        End While
        For cycle As Integer = 0 To enmsg.Length - 1
            cipher = CInt(Convert.ToInt64(file(cycle)) * inverse Mod 65536)
            decode = decode + (Convert.ToChar(cipher))

        Next
        Return decode

    End Function

    Public Function keyEncDecfun(ByVal strkey As String) As Integer
        Try
            Dim sumkey As Short = 0
            Dim lenkey As Short = 0
            Dim c As Char

            ' A code above 32767, or a sum past that Short limit, throws; the message is shown and
            ' the function returns 0.
            For Each c In strkey
                sumkey = sumkey + Convert.ToInt16(c)
                lenkey = lenkey + 1
            Next
            Return sumkey

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Function

    Public Function checkprime(ByVal numb As Integer) As Integer
        Try
            p = 2
            ' Returns 1 at the first divisor and 0 if none lies below numb; for numb of 2 or less
            ' the loop never runs and enc keeps its earlier value.
            While p < numb
                If numb Mod p = 0 Then
                    enc = 1
                    Exit While
                Else
                    enc = 0
                    p = p + 1
                End If
            End While
            Return enc

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Function

End Class
