Namespace Passwordstate

    Public Class Crypto

        ''' <summary>
        ''' XORs each character of the text with the key's characters in turn and writes the result
        ''' as hexadecimal, so that it can stand in an HTML attribute and a quoted script string.
        ''' </summary>
        Public Shared Function XOREncryption(ByVal key As String, ByVal text As String) As String
            Dim result As New System.Text.StringBuilder()
            For i As Integer = 0 To text.Length - 1
                result.Append((AscW(text(i)) Xor AscW(key(i Mod key.Length))).ToString("x2"))
            Next
            Return result.ToString()
        End Function

    End Class

End Namespace
