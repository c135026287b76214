Imports VellaZa.Cryptography

''' <summary>
''' Runs the library's jobs on its command line: a file to hash, a text to hash and encode, an INI
''' file to write and read, and a line such as "a=1&amp;b=2" with the key to look up in it.
''' </summary>
Module Example

    Sub Main(ByVal Args As String())
        If Args.Length < 5 Then
            Console.WriteLine("Usage: VellaZaExample <file> <text> <ini file> <line> <key>")
            Return
        End If
        Console.WriteLine("MD5Hash       " & Hashing.MD5Hash(Args(0)))
        Console.WriteLine("SHA1Hash      " & Hashing.SHA1Hash(Args(0)))
        Console.WriteLine("CRC32         " & New Hashing.CRC32().GetHash(Args(0)))
        Console.WriteLine("MD5HashString " & Hashing.MD5HashString(Args(1)))
        Dim Encoded As String = Coding.Base64Encode(Args(1))
        Console.WriteLine("Base64Encode  " & Encoded)
        Console.WriteLine("Base64Decode  " & Coding.Base64Decode(Encoded))
        VellaZa.IO.File.INI.Write("Example", "Length", Args(1).Length, Args(2))
        VellaZa.IO.File.INI.Write("Example", "Encoded", Encoded <> Args(1), Args(2))
        Console.WriteLine("ReadInteger   " & VellaZa.IO.File.INI.ReadInteger("Example", "Length", -1, Args(2)))
        Console.WriteLine("ReadBoolean   " & VellaZa.IO.File.INI.ReadBoolean("Example", "Encoded", False, Args(2)))
        Console.WriteLine("GetValue      " & VellaZa.String.Parse.GetValue(Args(3), Args(4), "&", "="))
    End Sub

End Module
