' Stand-in for the third-party XPTabControl library, which no registry serves: the plain Windows
' Forms tab controls, with the members that DesktopNotify's List Management calls.

''' <summary>
''' A TabControl; the stand-in draws its tabs the plain Windows Forms way.
''' </summary>
Public Class TabControlXP : Inherits System.Windows.Forms.TabControl
End Class

''' <summary>
''' A TabPage. UseXPStyles is kept, and the plain page is drawn whatever it holds.
''' </summary>
Public Class TabPageXP : Inherits System.Windows.Forms.TabPage

    Public Property UseXPStyles As Boolean

End Class
