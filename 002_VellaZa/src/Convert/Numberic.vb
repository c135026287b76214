Option Explicit On

Namespace Convert
    ''' <summary>
    ''' Stateless shared helpers; no member keeps state between calls, so they can be called in any
    ''' order.
    ''' </summary>
    Public Class Numberic
        Public Shared Function GetMin(ByVal Value1 As Integer, ByVal Value2 As Integer) As Integer
            If Value1 < Value2 Then
                Return Value1
            Else
                Return Value2
            End If
        End Function
        Public Shared Function GetMax(ByVal Value1 As Integer, ByVal Value2 As Integer) As Integer
            If Value1 > Value2 Then
                Return Value1
            Else
                Return Value2
            End If
        End Function

        ''' <summary>
        ''' True maps to -1, matching the VB convention for CInt(True).
        ''' </summary>
        Public Shared Function BooleanToValue(ByVal Value As Boolean) As Integer
            If Value = False Then
                Return 0
            Else
                Return (-1)
            End If
        End Function

        ''' <summary>
        ''' Any nonzero value gives True, not just the -1 that BooleanToValue produces. So 5 becomes
        ''' True, and converting that back gives -1.
        ''' </summary>
        Public Shared Function ValueToBoolean(ByVal Value As Integer) As Boolean
            If Value = 0 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' DefaultValue = Nothing means 0. A default of 0 therefore cannot be requested: it clamps
        ''' instead. EnsureBetween(15, 0, 10) gives 10, and EnsureBetween(15, 0, 10, 5) gives 5.
        ''' </summary>
        Public Shared Function EnsureBetween(ByVal Value As Integer, ByVal LowerBound As Integer, ByVal UpperBound As Integer, Optional ByVal DefaultValue As Integer = Nothing)
            ' The result starts as Value, so an in-range input comes back unchanged.
            EnsureBetween = Value
            If DefaultValue = Nothing Then
                ' Both checks run one after the other. If LowerBound exceeds UpperBound,
                ' EnsureBetween(1, 10, 0) first sets 10, then 1 > 0 sets 0.
                If Value < LowerBound Then EnsureBetween = LowerBound
                If Value > UpperBound Then EnsureBetween = UpperBound
            Else
                ' The bounds are inclusive, so EnsureBetween(10, 0, 10, 5) keeps 10.
                If Value < LowerBound Or Value > UpperBound Then EnsureBetween = DefaultValue
            End If
        End Function

        Public Shared Function EncloseString(ByVal StringToEnclose As String, ByVal EncloseCharacter As String) As String
            ' The same text goes on both sides, so EncloseString("abc", "'") gives 'abc'. The &
            ' operator treats Nothing as empty, so a Nothing string gives ''.
            Return EncloseCharacter & StringToEnclose & EncloseCharacter
        End Function

        ''' <summary>
        ''' The number arrives as a String, so any text is accepted.
        ''' </summary>
        Public Shared Function EncloseInteger(ByVal NumberToEnclose As String, ByVal EncloseCharacter As String) As String
            ' The result matches EncloseString called with the same arguments.
            Return EncloseCharacter & NumberToEnclose.ToString & EncloseCharacter
        End Function
    End Class
End Namespace
