''' <summary>
''' Shared text helpers. DecodeBase64Text converts Base64 to bytes and reads them as UTF-16
''' little-endian, throwing on malformed input; InvertChars keeps each character's low byte and
''' replaces it with 255 minus that byte, so 'A' (65) becomes code 190.
''' </summary>
Friend Class Strings

    Friend Shared Sub SetFlag(ByVal value As Boolean)
    End Sub

    Friend Shared Function InvertChars(ByVal text As String) As String
        Dim result As String = ""
        Dim index As Integer = 0
        For index = 0 To text.Length - 1
            result += ChrW(255 - (AscW(text.Chars(index)) And &HFF))
        Next
        Return result
    End Function

    Friend Shared Function DecodeBase64Text(ByVal text As String) As String
        Dim bytes As Byte() = Convert.FromBase64String(text)
        Return System.Text.ASCIIEncoding.Unicode.GetString(bytes, 0, bytes.Length)
    End Function

    Friend Shared Function GetZero() As Integer
        Return 0
    End Function

    Friend Shared Function GetNull() As Object
        Return Nothing
    End Function

    Friend Shared Sub DoNothing()
    End Sub

End Class
