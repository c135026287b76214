Namespace Common

Public Class Registration

    ''' <summary>
    ''' Level of registration the user has.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum License
        ''' <summary>
        ''' Not registered; freeware user.
        ''' </summary>
        ''' <remarks></remarks>
        Freeware

        ''' <summary>
        ''' Registered user.
        ''' </summary>
        ''' <remarks></remarks>
        Registered
    End Enum

    ''' <summary>
    ''' States where the user's freeware/registered.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared IsRegistered As Boolean = False

    ''' <summary>
    ''' Possible results after [DoRegistration].
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum RegistrationResult
        ''' <summary>
        ''' The user was registered correctly.
        ''' </summary>
        ''' <remarks></remarks>
        Success

        ''' <summary>
        ''' The user entered a name and serial number, but the serial number
        ''' didn't match.
        ''' </summary>
        ''' <remarks></remarks>
        [Failure]

        ''' <summary>
        ''' The user entered no name.
        ''' </summary>
        ''' <remarks></remarks>
        NoNameSpecified

        ''' <summary>
        ''' The user entered no serial number.
        ''' </summary>
        ''' <remarks></remarks>
        NoSerialSpecified
    End Enum

    ''' <summary>
    ''' Register the user.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function DoRegistration() As RegistrationResult
        Dim ConvertedSerial     As String = ""      ' The final serial key
        Dim Value               As Integer          ' The value of the name

        Dim NameLength          As Integer          ' The length of the username
        Dim i                   As Integer          ' Cardinal value
        Dim Result              As Double           ' The result of the calculations

        Dim NameOriginal        As String           ' The name without any data
        Dim SerialOriginal      As String           ' The serial without any data

        ' Carriage returns, line feeds and spaces are stripped from both ends only, so inner
        ' spaces stay part of the name and the serial.
        NameOriginal = Forms.Register.txtName.Text.Trim(Chr(13) & Chr(10) & CStr(" ").ToCharArray())
        NameLength = NameOriginal.Length
        SerialOriginal = Forms.Register.txtSerial.Text.Trim(Chr(13) & Chr(10) & CStr(" ").ToCharArray())

        ' An empty name also clears the serial box, while an empty serial leaves the name as
        ' typed.
        If NameOriginal.Length = 0 Then
            Forms.Register.txtSerial.Text = ""
            Return RegistrationResult.NoNameSpecified
        ElseIf SerialOriginal.Length = 0 Then
            Return RegistrationResult.NoSerialSpecified
        End If

        ' The first pass adds each character code plus its index times a quarter of the running
        ' total, so letter order matters. For "A" this gives 65 + 0 = 65.
        For i = 0 To (NameLength - 1)
            Value = Asc(NameOriginal.Substring(i, 1))
            Result += Value + (i * (CLng(Result) \ 4))
        Next i

        ' The second pass adds 14 times each code. For "A" this gives 65 + 910 = 975, which is
        ' hashed as the text "975".
        For i = (NameLength - 1) To 0 Step -1
            Result += (Asc(NameOriginal.Substring(i, 1)) * 14)
        Next i

        ConvertedSerial = VellaZa.Cryptography.Hashing.MD5HashString(Result.ToString())

        ' This only returns the result. IsRegistered is not set here, so callers must record a
        ' success.
        If SerialOriginal = ConvertedSerial Then
            Return RegistrationResult.Success
        Else
            Return RegistrationResult.Failure
        End If
    End Function

End Class

End Namespace
