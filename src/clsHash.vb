' Hashes a string or a file with one of five algorithms from System.Security.Cryptography. The
' result is returned as uppercase hexadecimal text. Both functions pick the algorithm in a Select
' Case, then use the same loop that turns each byte into two hex characters.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class clsHash

    Enum HASH
        MD5
        SHA1
        SHA256
        SHA384
        SHA512
    End Enum

    Shared Function HashString(ByVal Value As String, ByVal Hash As HASH) As String
        ' ret starts as a one-byte array of zero. If Hash matches no case, the result is that
        ' single byte, "00".
        Dim bytes(0) As Byte, ret(0) As Byte
        Dim result As String = "", part As String = ""

        Select Case Hash
            Case HASH.MD5
                Dim md5 As New MD5CryptoServiceProvider

                ' ASCII encoding turns any character above code 127 into '?'. Such strings hash
                ' the same as the same text with a literal '?'.
                bytes = System.Text.Encoding.ASCII.GetBytes(Value)
                ret = md5.ComputeHash(bytes)

            Case HASH.SHA1
                Dim sha1 As New SHA1Managed

                bytes = System.Text.Encoding.ASCII.GetBytes(Value)
                ret = sha1.ComputeHash(bytes)

            Case HASH.SHA256
                Dim sha256 As New SHA256Managed

                bytes = System.Text.Encoding.ASCII.GetBytes(Value)
                ret = sha256.ComputeHash(bytes)

            Case HASH.SHA384
                Dim sha384 As New SHA384Managed

                bytes = System.Text.Encoding.ASCII.GetBytes(Value)
                ret = sha384.ComputeHash(bytes)

            Case HASH.SHA512
                Dim sha512 As New SHA512Managed

                bytes = System.Text.Encoding.ASCII.GetBytes(Value)
                ret = sha512.ComputeHash(bytes)

        End Select

        For i As Integer = 0 To ret.Length - 1
            ' Hex gives uppercase digits without a leading zero: byte 10 becomes "A", padded to
            ' "0A". MD5 thus yields 32 characters and SHA512 yields 128.
            part = Hex(ret(i))
            If Len(part) = 1 Then part = "0" & part

            result = result & part
        Next

        Return result
    End Function

    Shared Function HashFile(ByVal File As String, ByVal Hash As HASH) As String
        ' The file is opened read-only with an 8192-byte buffer. Other readers may open it at the
        ' same time.
        Dim str As New FileStream(File, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
        Dim ret(0) As Byte
        Dim result As String = "", part As String = ""

        Select Case Hash
            Case HASH.MD5
                Dim md5 As New MD5CryptoServiceProvider

                ' ComputeHash reads the stream to its end. Its return value is discarded, and the
                ' Hash property read next holds the same bytes.
                md5.ComputeHash(str)
                ret = md5.Hash

            Case HASH.SHA1
                Dim sha1 As New SHA1Managed

                sha1.ComputeHash(str)
                ret = sha1.Hash

            Case HASH.SHA256
                Dim sha256 As New SHA256Managed

                sha256.ComputeHash(str)
                ret = sha256.Hash

            Case HASH.SHA384
                Dim sha384 As New SHA384Managed

                sha384.ComputeHash(str)
                ret = sha384.Hash

            Case HASH.SHA512
                Dim sha512 As New SHA512Managed

                sha512.ComputeHash(str)
                ret = sha512.Hash

        End Select

        str.Close()

        For i As Integer = 0 To ret.Length - 1
            ' Same two-digit conversion as HashString, so a string and a file with identical bytes
            ' give identical text.
            part = Hex(ret(i))
            If Len(part) = 1 Then part = "0" & part

            result = result & part
        Next

        Return result
    End Function

End Class
