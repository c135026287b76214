Namespace Forms

    ''' <summary>
    ''' The base of the dialogs: a white header with a bold Title, the Description under it and the
    ''' Image at its right, an etched line under the header, and a trim line at TrimBottomImageTop
    ''' above the buttons. A dialog's own controls start below the header, near y = 86.
    ''' </summary>
    Public Class WizardDialog : Inherits System.Windows.Forms.Form

        Private panelHeader As New System.Windows.Forms.Panel
        Private labTitle As New System.Windows.Forms.Label
        Private labDescription As New System.Windows.Forms.Label
        Private picImage As New System.Windows.Forms.PictureBox
        Private sepHeader As New VellaZa.Controls.Seperator
        Private sepBottom As New VellaZa.Controls.Seperator

        Public Sub New()
            ' The font is set first, so labTitle's bold font below is derived from Tahoma 8.25.
            Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen

            panelHeader.BackColor = System.Drawing.Color.White
            panelHeader.Dock = System.Windows.Forms.DockStyle.Top
            ' The header is 80 high and docked across the top. The 4-pixel line docked at its
            ' bottom sits inside those 80.
            panelHeader.Height = 80

            labTitle.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
            labTitle.AutoSize = True
            labTitle.Location = New System.Drawing.Point(12, 10)

            labDescription.Location = New System.Drawing.Point(24, 28)
            ' The label's right edge starts 66 pixels from the header's right edge (24 + Width −
            ' 90 leaves Width − 66). The Right anchor keeps that margin as the header widens with
            ' the dialog.
            labDescription.Size = New System.Drawing.Size(panelHeader.Width - 90, 46)
            labDescription.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right

            picImage.Size = New System.Drawing.Size(48, 48)
            ' Placing a 48-wide image 60 from the right edge leaves a 12-pixel margin, which the
            ' Right anchor keeps.
            picImage.Location = New System.Drawing.Point(panelHeader.Width - 60, 14)
            picImage.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right

            sepHeader.BackColor = System.Drawing.Color.White
            ' The separator is white like the header, so only its etched line shows, at the
            ' header's bottom edge.
            sepHeader.Dock = System.Windows.Forms.DockStyle.Bottom
            sepHeader.Height = 4

            panelHeader.Controls.AddRange(New System.Windows.Forms.Control() {labTitle, labDescription, picImage, sepHeader})

            ' The trim line is placed 40 pixels above the bottom of the client area as it is at
            ' construction. The Bottom anchor keeps that distance when a dialog changes size, and
            ' TrimBottomImageTop can move it.
            sepBottom.Bounds = New System.Drawing.Rectangle(0, ClientSize.Height - 40, ClientSize.Width, 4)
            sepBottom.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right

            Me.Controls.Add(panelHeader)
            Me.Controls.Add(sepBottom)
        End Sub

        ''' <summary>
        ''' Title, Description and Image pass straight through to the header's labels and picture
        ''' box.
        ''' </summary>
        Public Property Title() As String
            Get
                Return labTitle.Text
            End Get
            Set(ByVal Value As String)
                labTitle.Text = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return labDescription.Text
            End Get
            Set(ByVal Value As String)
                labDescription.Text = Value
            End Set
        End Property

        Public Property Image() As System.Drawing.Image
            Get
                Return picImage.Image
            End Get
            Set(ByVal Value As System.Drawing.Image)
                picImage.Image = Value
            End Set
        End Property

        ''' <summary>
        ''' This reads and moves sepBottom's Top, so a dialog sets where the trim line lies above
        ''' its buttons.
        ''' </summary>
        Public Property TrimBottomImageTop() As Integer
            Get
                Return sepBottom.Top
            End Get
            Set(ByVal Value As Integer)
                sepBottom.Top = Value
            End Set
        End Property

    End Class

End Namespace
