' Provides small drawing helpers: Color converts a colour to an RGB hex string and strips the
' wrapper text from a colour's ToString output, and Shapes draws circle outlines on a Graphics
' surface with a temporary pen.
#Region " Imports:  System.Drawing "

Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Drawing

#End Region

Namespace Drawing

#Region " Class:  Color "

    ''' <summary>
    ''' Inside VellaZa.Drawing this class hides System.Drawing.Color, which is why the colour type
    ''' is written out in full.
    ''' </summary>
    Public Class Color

#Region " Functions:  Public "

        ''' <summary>
        ''' Alpha is ignored. For example, RGB 255, 10, 200 gives Hex values "FF", "A" and "C8";
        ''' padding "A" to "0A" returns "#FF0AC8".
        ''' </summary>
        Public Shared Function ColorToHex(ByVal Colour As System.Drawing.Color, Optional ByVal Prefix As String = "#") As String
            Dim R As String = Hex(Colour.R)
            Dim G As String = Hex(Colour.G)
            Dim B As String = Hex(Colour.B)

            If R.Length < 2 Then R = "0" & R
            If G.Length < 2 Then G = "0" & G
            If B.Length < 2 Then B = "0" & B

            Return Prefix & R & G & B
        End Function

        Public Shared Function RemoveColorTag(ByVal ColorString As String) As String
            Dim I As String = ""
            If ColorString.Length > 0 Then
                ' Turns text like "Color [Red]" into "Red" by removing the prefix and every "]".
                ' Empty input returns "".
                I = Replace(ColorString, "Color [", "")
                I = Replace(I, "]", "")
            End If
            Return I
        End Function

#End Region

    End Class

#End Region

#Region " Class:  Shapes "

    Public Class Shapes

#Region " Functions:  Public "

        Public Shared Sub DrawCircle(ByVal graphics As Graphics, ByVal color As System.Drawing.Color, ByVal X As Integer, ByVal Y As Integer, ByVal Radius As Integer)
            Dim Pen As New Pen(color)
            Dim ptRectangle As Rectangle
            ' X and Y set the top-left corner of the bounding square, not the centre. X=10, Y=10,
            ' Radius=5 draws within 10–20, centred on (15,15).
            ptRectangle.X = X
            ptRectangle.Y = Y
            ptRectangle.Width = Radius * 2
            ptRectangle.Height = Radius * 2

            graphics.DrawEllipse(Pen, ptRectangle)

            Pen.Dispose()
        End Sub

#End Region

    End Class

#End Region

End Namespace
