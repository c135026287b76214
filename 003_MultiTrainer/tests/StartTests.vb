''' <summary>
''' The main window as Common.Startup makes it, and its About box.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartSetsTheStatusAndAboutOpensAndCloses()
        ' The main form is made the way Startup makes it: Common.Forms.Main is set first, then the
        ' form is shown.
        Gui.Run(Sub()
                    Common.Forms.Main = New MultiTrainer.Forms.frmMain
                    Common.Forms.Main.Show()
                End Sub)
        Assert.Equal("Ready", Gui.Get(Function() Common.Forms.Main.labStatus.Text))
        ' The click is posted rather than run, because ShowDialog inside the handler does not
        ' return until the box closes.
        Gui.Post(Sub() Common.Forms.Main.cmdAbout.PerformClick())
        Gui.WaitFor(Function() Common.Forms.About IsNot Nothing AndAlso Common.Forms.About.Visible)
        Assert.Equal("RENVIZA MultiTrainer v" & Application.ProductVersion.Substring(0, 4), Gui.Get(Function() Common.Forms.About.labVersion.Text))
        Gui.Run(Sub() Common.Forms.About.cmdClose.PerformClick())
        ' Closing the box is expected to clear Common.Forms.About.
        Assert.Null(Common.Forms.About)
        Gui.Run(Sub() Common.Forms.Main.Close())
    End Sub

End Class
