' Collects static helpers for Base64 text conversion, MD5 and SHA-1 hex digests of files and
' strings, and an instance-based CRC-32 file checksum. The Base64 helpers fall back to returning
' their input when conversion throws. The hash helpers open files themselves and let I/O
' exceptions propagate. CRC32 builds its lookup table in its constructor, and GetHash depends on
' that table.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Namespace Cryptography
    Public Class Coding
        Public Shared Function Base64Encode(ByVal Text As String) As String
            Dim Result As String = ""

            ' Empty input skips conversion and returns "".
            If Text.Length > 0 Then
                Try
                    Result = System.Convert.ToBase64String(Encoding.ASCII.GetBytes(Text.ToCharArray))
                Catch ex As Exception
                    ' If encoding throws, the original text is returned unchanged rather than an
                    ' error.
                    Result = Text
                End Try
            End If

            Return Result
        End Function

        Public Shared Function Base64Decode(ByVal Text As String) As String
            Dim Result As String

            If Text.Length > 0 Then
                Try
                    Dim AtomByte() As Byte

                    ' For example, "QUJD" decodes to "ABC". Input that is not valid Base64 throws
                    ' here and is returned unchanged by the Catch.
                    AtomByte = System.Convert.FromBase64String(Text)
                    Result = Encoding.ASCII.GetString(AtomByte)
                Catch ex As Exception
                    Result = Text
                End Try
            End If

            Return Result
        End Function
    End Class

    Public Class Hashing

        Public Shared Function MD5Hash(ByVal Filename As String) As String
            Dim objFileStream As New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Dim MD5 As New MD5CryptoServiceProvider
            Dim byteHash() As Byte

            byteHash = MD5.ComputeHash(objFileStream)
            objFileStream.Close()

            ' BitConverter.ToString yields pairs like "9E-10-7D", so the hyphens are stripped to
            ' get a 32-character hex digest.
            Dim strTemp As String = BitConverter.ToString(byteHash)
            Return strTemp.Replace("-", "").ToUpper
        End Function

        Public Shared Function MD5HashString(ByVal Data As String) As String

            Dim byteSource() As Byte
            Dim byteHash() As Byte
            Dim Bin As Integer
            Dim strTemp As String = ""
            Dim strResult As String = ""
            Dim x As System.Text.UnicodeEncoding = New System.Text.UnicodeEncoding()
            ' The bytes are UTF-16 little-endian, so the digest differs from an MD5 of the same
            ' text encoded as UTF-8 or ASCII.
            byteSource = x.GetBytes(Data)

            Dim MD5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider
            byteHash = MD5.ComputeHash(byteSource)

            ' Hex drops leading zeros, so single-digit bytes are padded; a byte of 5 becomes "05".
            ' The whole result is uppercased at the end.
            For Each Bin In byteHash
                strTemp = Hex(Bin)
                If strTemp.Length = 1 Then
                    strResult += "0"
                    strResult += strTemp.ToLower()
                Else
                    strResult += strTemp.ToLower()
                End If
            Next

            Return strResult.ToUpper
        End Function

        Public Shared Function SHA1Hash(ByVal Filename As String) As String
            Dim objFileStream As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)
            Dim SHA As New SHA1CryptoServiceProvider
            Dim byteHash() As Byte

            ' The returned array is ignored; the digest is read back from SHA.Hash afterwards,
            ' which holds the same bytes.
            SHA.ComputeHash(objFileStream)
            objFileStream.Close()
            byteHash = SHA.Hash
            Dim objStringBuilder As New StringBuilder
            For Each byteHashItem As Byte In byteHash
                objStringBuilder.Append(String.Format("{0:X2}", byteHashItem))
            Next
            Return objStringBuilder.ToString.ToUpper
        End Function

        Public Class CRC32

            Private crc32Table() As Integer
            Private Const BUFFER_SIZE As Integer = 1024S
            Public Function GetHash(ByVal Filename As String) As String
                ' The register starts with all bits set (-1) and is inverted with Not before
                ' formatting, as in the standard CRC-32.
                Dim dwCrc32 As Integer = -1
                Dim oStream As FileStream
                Dim iBytes As Integer
                Dim cData As Byte()
                Dim iLoop As Integer
                Dim nIndex As Integer

                cData = New Byte(BUFFER_SIZE) {}
                Dim iBufferSize As Integer = BUFFER_SIZE
                oStream = New FileStream(Filename, FileMode.Open, FileAccess.Read, _
                        FileShare.Read, 8192)

                iBytes = oStream.Read(cData, 0, iBufferSize)
                Do While iBytes > 0
                    For iLoop = 0 To iBytes - 1
                        nIndex = (dwCrc32 And 255I) Xor cData(iLoop)
                        ' This emulates an unsigned right shift by 8. For -1 (FFFFFFFF), And gives
                        ' FFFFFF00, \ &H100 gives -1, and the final And clears the top byte to
                        ' 00FFFFFF.
                        dwCrc32 = ((dwCrc32 And &HFFFFFF00) \ &H100) And &HFFFFFF
                        dwCrc32 = dwCrc32 Xor crc32Table(nIndex)
                    Next
                    iBytes = oStream.Read(cData, 0, iBufferSize)
                Loop
                oStream.Close()
                ' X8 pads the inverted register to exactly eight hex digits.
                Return String.Format("{0:X8}", Not (dwCrc32)).ToUpper
            End Function

            Public Sub New()
                ' &HEDB88320 is the bit-reversed CRC-32 polynomial, so the table is built for the
                ' reflected, least-significant-bit-first algorithm that GetHash uses.
                Dim dwPolynomial As Integer = &HEDB88320
                Dim i, j As Integer

                ReDim crc32Table(256)
                Dim dwCrc As Integer

                For i = 0 To 255
                    dwCrc = i
                    For j = 8 To 1 Step -1
                        If (dwCrc And 1) = 1 Then
                            ' Clearing bit 0, halving, and masking the sign bit act as an unsigned
                            ' shift right by one, so negative intermediate values do not
                            ' sign-extend.
                            dwCrc = ((dwCrc And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                            dwCrc = dwCrc Xor dwPolynomial
                        Else
                            dwCrc = ((dwCrc And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                        End If
                    Next
                    crc32Table(i) = dwCrc
                Next
            End Sub
        End Class


    End Class

End Namespace
