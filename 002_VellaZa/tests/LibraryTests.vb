Imports VellaZa.Cryptography
Imports VellaZa.Convert

Public Class LibraryTests

    ''' <summary>
    ''' Writes the text to a new temporary file and returns its path, since the file hashes below
    ''' take a path; File.WriteAllText writes UTF-8 without a byte order mark, so "123456789"
    ''' becomes exactly nine ASCII bytes.
    ''' </summary>
    Private Shared Function Temp(ByVal Text As String) As String
        Dim Name As String = System.IO.Path.GetTempFileName
        System.IO.File.WriteAllText(Name, Text)
        Return Name
    End Function

    <Fact>
    Public Sub HashingGivesTheStandardDigests()
        ' "123456789" is the usual check input, and CRC-32, MD5 and SHA-1 each have a widely known
        ' digest for it, given here as upper-case hex.
        Dim Name As String = Temp("123456789")
        Assert.Equal("CBF43926", New Hashing.CRC32().GetHash(Name))
        Assert.Equal("25F9E794323B453885F5181F1B624D0B", Hashing.MD5Hash(Name))
        Assert.Equal("F7C3BC1D808E04732ADF679965CCC34CA7AE3441", Hashing.SHA1Hash(Name))
        ' UTF-16LE bytes; "12" gives the bytes 08 and 00, padded to two digits
        Assert.Equal("08985FAAB9F27113EEF8ADFC2200AC27", Hashing.MD5HashString("12"))
    End Sub

    <Fact>
    Public Sub CodingRoundTripsAndGivesBackWhatIsNotBase64()
        Assert.Equal("aGVsbG8=", Coding.Base64Encode("hello"))
        Assert.Equal("hello", Coding.Base64Decode("aGVsbG8="))
        ' Text that is not valid Base64 is expected back unchanged rather than as an exception.
        Assert.Equal("not base64!", Coding.Base64Decode("not base64!"))
        Assert.Equal("", Coding.Base64Encode(""))
    End Sub

    <Fact>
    Public Sub NumbericClampsOrDefaultsAndConvertsBooleans()
        ' Without a fourth argument, a value out of range is clamped to the nearer bound; with
        ' one, such a value gives that default instead (15 gives 5), and a value in range such as
        ' 7 passes through.
        Assert.Equal(10, Numberic.EnsureBetween(15, 0, 10))
        Assert.Equal(0, Numberic.EnsureBetween(-3, 0, 10))
        Assert.Equal(5, Numberic.EnsureBetween(15, 0, 10, 5))
        Assert.Equal(7, Numberic.EnsureBetween(7, 0, 10, 5))
        ' True maps to -1, the integer value of True in Visual Basic, and any nonzero value such
        ' as 2 reads back as True.
        Assert.Equal(-1, Numberic.BooleanToValue(True))
        Assert.Equal(0, Numberic.BooleanToValue(False))
        Assert.True(Numberic.ValueToBoolean(2))
        Assert.False(Numberic.ValueToBoolean(0))
        Assert.Equal(3, Numberic.GetMin(3, 4))
        Assert.Equal(4, Numberic.GetMax(3, 4))
    End Sub

    <Fact>
    Public Sub FileValidatesNamesAndWritesWhatItReadsBack()
        ' Outer spaces are trimmed and the characters not allowed in file names (<, ?, |, >, *)
        ' are dropped, while the inner space is kept.
        Assert.Equal("a b.txt", VellaZa.File.General.ValidateFilename(" <a b?.txt|> "))
        Assert.Equal("ab.txt", VellaZa.File.General.ValidateFilename("a*b.txt"))
        ' A missing file reads as "" instead of throwing.
        Assert.Equal("", VellaZa.File.Input.FileToString(System.IO.Path.Combine(System.IO.Path.GetTempPath, "missing-vellaza.txt")))
        Dim Name As String = System.IO.Path.GetTempFileName
        ' Each value is written on its own line ending in a newline. Each call replaces the file's
        ' contents, so only "42" remains after the second write.
        VellaZa.File.Output.DataToFile("text", Name)
        Assert.Equal("text" & Environment.NewLine, VellaZa.File.Input.FileToString(Name))
        VellaZa.File.Output.DataToFile(42, Name)
        Assert.Equal("42" & Environment.NewLine, VellaZa.File.Input.FileToString(Name))
        VellaZa.File.Output.DataToFile(New String() {"a", "b"}, Name)
        Assert.Equal("a" & Environment.NewLine & "b" & Environment.NewLine, VellaZa.File.Input.FileToString(Name))
    End Sub

    <Fact>
    Public Sub DrawingFormatsColoursAndDrawsInsideTheBox()
        ' Alpha 16 is dropped, and red 255, green 10 and blue 128 become the two-digit upper-case
        ' hex pairs FF, 0A and 80.
        Assert.Equal("#FF0A80", VellaZa.Drawing.Color.ColorToHex(System.Drawing.Color.FromArgb(16, 255, 10, 128)))
        ' Color.Red.ToString gives "Color [Red]", and the wrapper is stripped down to the name.
        Assert.Equal("Red", VellaZa.Drawing.Color.RemoveColorTag(System.Drawing.Color.Red.ToString))
        Using Picture As New Bitmap(30, 30), Canvas As Graphics = Graphics.FromImage(Picture)
            ' A new Bitmap starts fully transparent. The checked pixels fit an unfilled outline
            ' with centre (15,15) and radius 10: its top point (15,5) is opaque, and both the
            ' centre and the outside corner (2,2) stay clear.
            VellaZa.Drawing.Shapes.DrawCircle(Canvas, System.Drawing.Color.Black, 5, 5, 10)
            Assert.Equal(255, Picture.GetPixel(15, 5).A)
            Assert.Equal(0, Picture.GetPixel(2, 2).A)
            Assert.Equal(0, Picture.GetPixel(15, 15).A)
        End Using
    End Sub

    <Fact>
    Public Sub ZoneRaisesItsEventsByItsRules()
        Dim Zone As New VellaZa.Controls.Collections.Zone
        Dim Raised As New List(Of String)
        AddHandler Zone.NameChanged, Sub() Raised.Add("Name")
        AddHandler Zone.NumberChanged, Sub() Raised.Add("Number")
        AddHandler Zone.RectangleChanged, Sub() Raised.Add("Rectangle")
        AddHandler Zone.TagChanged, Sub() Raised.Add("Tag")
        AddHandler Zone.CircleChanged, Sub() Raised.Add("Circle")
        Dim Circle As New VellaZa.Controls.Collections.Zone.newCircle(10, 20, 5)
        ' Name and Number raise once each, because repeating an equal value raises nothing.
        ' Rectangle and Tag raise on both of their assignments. Circle raises twice over three
        ' assignments.
        Zone.Name = "A" : Zone.Name = "A" : Zone.Number = 1 : Zone.Number = 1
        Zone.Rectangle = Rectangle.Empty : Zone.Rectangle = Rectangle.Empty : Zone.Tag = 1 : Zone.Tag = 1
        Zone.Circle = Circle : Zone.Circle = Circle : Zone.Circle = New VellaZa.Controls.Collections.Zone.newCircle(10, 20, 5)
        Assert.Equal("Name Number Rectangle Rectangle Tag Tag Circle Circle", String.Join(" ", Raised))
        ' The circle formats as its three numbers in braces.
        Assert.Equal("{10,20,5}", Circle.ToString)
    End Sub

    <Fact>
    Public Sub IniWritesReadsBackAndDefaults()
        Dim Name As String = System.IO.Path.GetTempFileName
        ' Sections keep the order in which they were first written. Rewriting Left changes its
        ' value in place, so it stays ahead of Top.
        VellaZa.IO.File.INI.Write("Window", "Left", 10, Name)
        VellaZa.IO.File.INI.Write("Messages", "First Time Listen", True, Name)
        VellaZa.IO.File.INI.Write("Window", "Top", 20, Name)
        VellaZa.IO.File.INI.Write("Window", "Left", 30, Name)
        Assert.Equal({"[Window]", "Left=30", "Top=20", "[Messages]", "First Time Listen=True"}, System.IO.File.ReadAllLines(Name))
        ' Section and key match whatever their case.
        Assert.Equal(20, VellaZa.IO.File.INI.ReadInteger("window", "TOP", 0, Name))
        Assert.True(VellaZa.IO.File.INI.ReadBoolean("Messages", "First Time Listen", False, Name))
        Assert.Equal(7, VellaZa.IO.File.INI.ReadInteger("Window", "Width", 7, Name))
        ' A value that does not parse as an integer, and a file that does not exist (next line),
        ' both give the default.
        Assert.Equal(7, VellaZa.IO.File.INI.ReadInteger("Messages", "First Time Listen", 7, Name))
        Assert.True(VellaZa.IO.File.INI.ReadBoolean("Window", "Missing", True, Name & ".missing"))
    End Sub

    <Fact>
    Public Sub ParseGetValueTakesTheFirstKeyAndKeepsTheAssignerInTheValue()
        ' The REFERRER value holds "=" itself, and STATE appears twice with different values.
        Dim Line As String = "STATE=0" & vbTab & "REFERRER=http://a.example/?x=1" & vbTab & "STATE=-1"
        Assert.Equal("http://a.example/?x=1", VellaZa.String.Parse.GetValue(Line, "REFERRER", vbTab, "="))
        ' The earlier STATE pair wins over the later -1.
        Assert.Equal("0", VellaZa.String.Parse.GetValue(Line, "STATE", vbTab, "="))
        Assert.Equal("", VellaZa.String.Parse.GetValue(Line, "FROM", vbTab, "="))
    End Sub

End Class
