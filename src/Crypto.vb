Namespace Passwordstate

    Public Class Crypto

        ' length bytes from a cryptographic random generator.
        Public Shared Function GenerateKey(ByVal length As Integer) As Byte()
            Dim key(length - 1) As Byte
            Using generator As New RNGCryptoServiceProvider()
                generator.GetBytes(key)
            End Using
            Return key
        End Function

        ' Two hex digits a byte.
        Public Shared Function ToHexString(ByVal bytes As Byte()) As String
            Return BitConverter.ToString(bytes).Replace("-", "")
        End Function

    End Class

End Namespace
