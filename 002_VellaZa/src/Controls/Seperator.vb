Namespace Controls

    ''' <summary>
    ''' An etched line across the middle of the control, with an optional caption, TextString, at
    ''' its left end or in its centre.
    ''' </summary>
    Public Class Seperator : Inherits System.Windows.Forms.Control

        Public Enum ENum_Alignment
            Left
            Horizontal
        End Enum

        ''' <summary>
        ''' Captions are centred unless Alignment is set to Left.
        ''' </summary>
        Private _Alignment As ENum_Alignment = ENum_Alignment.Horizontal
        ''' <summary>
        ''' The caption starts as Nothing. Len gives 0 for Nothing, so no caption is drawn until one
        ''' is set.
        ''' </summary>
        Private _TextString As String

        Public Sub New()
            ' ResizeRedraw repaints the whole control on resize, because the line's ends and
            ' middle depend on Width and Height. SupportsTransparentBackColor lets BackColor be
            ' Color.Transparent.
            SetStyle(System.Windows.Forms.ControlStyles.ResizeRedraw Or System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>
        ''' Left puts the caption at the left end; Horizontal centres it.
        ''' </summary>
        Public Property Alignment() As ENum_Alignment
            Get
                Return _Alignment
            End Get
            Set(ByVal Value As ENum_Alignment)
                _Alignment = Value
                ' Invalidate makes the next paint use the new value.
                Invalidate()
            End Set
        End Property

        Public Property TextString() As String
            Get
                Return _TextString
            End Get
            Set(ByVal Value As String)
                _TextString = Value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            ' This is integer division: a Height of 4 gives 2, so the dark line falls on y = 1 and
            ' the light one on y = 2.
            Dim Middle As Integer = Height \ 2
            Dim CaptionSize As System.Drawing.SizeF
            Dim CaptionLeft As Single = 0

            ' A dark line above a light one gives the etched look.
            e.Graphics.DrawLine(System.Drawing.SystemPens.ControlDark, 0, Middle - 1, Width, Middle - 1)
            e.Graphics.DrawLine(System.Drawing.SystemPens.ControlLightLight, 0, Middle, Width, Middle)

            If Len(_TextString) > 0 Then
                CaptionSize = e.Graphics.MeasureString(_TextString, Font)
                ' Left alignment keeps CaptionLeft at 0. When centred, a caption 60 wide on a
                ' control 200 wide starts at 70.
                If _Alignment = ENum_Alignment.Horizontal Then CaptionLeft = (Width - CaptionSize.Width) / 2
                Using Back As New System.Drawing.SolidBrush(BackColor), Fore As New System.Drawing.SolidBrush(ForeColor)
                    ' Filling BackColor over the full height behind the caption breaks the line
                    ' there, so the text stands clear of it.
                    e.Graphics.FillRectangle(Back, CaptionLeft, 0, CaptionSize.Width, Height)
                    ' The text is centred vertically on the line.
                    e.Graphics.DrawString(_TextString, Font, Fore, CaptionLeft, Middle - CaptionSize.Height / 2)
                End Using
            End If
            ' The base call raises the Paint event after the drawing.
            MyBase.OnPaint(e)
        End Sub

    End Class

End Namespace
