' Represents a named, numbered zone that is either a rectangle or a circle, with a selection flag
' and a free-form tag. Every property setter stores its value and then calls a matching
' overridable On… method, which raises the matching Changed event. Name, Number, Selected,
' ZoneType and Circle raise their event only when the value actually differs. Rectangle and Tag
' raise on every assignment. ZoneType is the only thing that says which shape applies, and it
' changes only through the circle constructor or an explicit assignment.
Imports System
Imports System.Drawing

Namespace Controls.Collections

#Region "Zone Class"

    <Serializable()> Public Class Zone

        Public Sub New()
        End Sub

        Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub

        Sub New(ByVal Rectangle As System.Drawing.Rectangle)
            Me.Rectangle = Rectangle
        End Sub

        Sub New(ByVal Name As String, ByVal Rectangle As System.Drawing.Rectangle)
            Me.Name = Name
            Me.Rectangle = Rectangle
        End Sub

        Sub New(ByVal Name As String, ByVal Number As Integer, ByVal Rectangle As System.Drawing.Rectangle)
            Me.Name = Name
            Me.Number = Number
            Me.Rectangle = Rectangle
        End Sub

        ''' <summary>
        ''' This is the only constructor that sets ZoneType to Circle. Assigning a circle later
        ''' through the Circle property leaves ZoneType unchanged.
        ''' </summary>
        Sub New(ByVal Cirle As newCircle)
            Me.Circle = Cirle
            Me.ZoneType = ZoneTypeENum.Circle
        End Sub

        ''' <summary>
        ''' Plain holder with public fields. Changing Point or Radius on an instance already
        ''' assigned to a zone raises no CircleChanged event, because the zone never sees the
        ''' change.
        ''' </summary>
        Public Class newCircle
            Public Point As New Point
            Public Radius As Integer

            Public Sub New()
            End Sub

            Public Sub New(ByVal X As Integer, ByVal Y As Integer, ByVal Radius As Integer)
                Me.Point = New Point(X, Y)
                Me.Radius = Radius
            End Sub

            ''' <summary>
            ''' Formats as {X,Y,Radius}; for example, New newCircle(10, 20, 5) gives "{10,20,5}".
            ''' </summary>
            Public Overrides Function ToString() As String
                Return "{" & Me.Point.X.ToString & "," & Me.Point.Y.ToString & "," & Me.Radius.ToString & "}"
            End Function
        End Class

        Public Enum ZoneTypeENum
            Rectangle = 0
            Circle = 1
        End Enum

        ''' <summary>
        ''' Each event is raised only from its matching On… method, so a subclass that overrides one
        ''' of those methods without calling the base version silences that event.
        ''' </summary>
        Public Event RectangleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event CircleChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event NumberChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event TagChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ZoneTypeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event NameChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SelectedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Private _Name As String
        <ComponentModel.Browsable(True), ComponentModel.Description("The name of this zone."), ComponentModel.DefaultValue(""), ComponentModel.Category("")> _
        Public Overridable Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                ' VB string comparison treats Nothing and "" as equal. Setting Name to "" on a new
                ' zone therefore stores nothing and raises no NameChanged.
                If value <> _Name Then
                    _Name = value
                    OnNameChanged()
                End If
            End Set
        End Property
        Protected Overridable Sub OnNameChanged()
            RaiseEvent NameChanged(Me, New EventArgs)
        End Sub

        Private _Number As Integer
        <ComponentModel.Browsable(True), ComponentModel.Description(""), ComponentModel.DefaultValue(0), ComponentModel.Category("")> _
        Public Overridable Property Number() As Integer
            Get
                Return _Number
            End Get
            Set(ByVal value As Integer)
                If value <> _Number Then
                    _Number = value
                    OnNumberChanged()
                End If
            End Set
        End Property
        Protected Overridable Sub OnNumberChanged()
            RaiseEvent NumberChanged(Me, New EventArgs)
        End Sub

        Private _Rectangle As System.Drawing.Rectangle
        <ComponentModel.Browsable(True), ComponentModel.Description(""), ComponentModel.DefaultValue(0), ComponentModel.Category("")> _
        Public Overridable Property Rectangle() As System.Drawing.Rectangle
            Get
                Return _Rectangle
            End Get
            Set(ByVal value As System.Drawing.Rectangle)
                ' There is no equality check here, so assigning the same rectangle again still
                ' raises RectangleChanged.
                _Rectangle = value
                OnRectangleChanged()
            End Set
        End Property
        Protected Overridable Sub OnRectangleChanged()
            RaiseEvent RectangleChanged(Me, New EventArgs)
        End Sub

        Private _Circle As newCircle
        <ComponentModel.Browsable(True), ComponentModel.Description(""), ComponentModel.DefaultValue(0), ComponentModel.Category("")> _
        Public Overridable Property Circle() As newCircle
            Get
                Return _Circle
            End Get
            Set(ByVal value As newCircle)
                ' This is a reference comparison. Assigning a different newCircle with identical
                ' values still counts as a change, while reassigning the same instance does not.
                If value IsNot _Circle Then
                    _Circle = value
                    OnCircleChanged()
                End If
            End Set
        End Property
        Protected Overridable Sub OnCircleChanged()
            RaiseEvent CircleChanged(Me, New EventArgs)
        End Sub

        Private _Selected As Boolean
        <ComponentModel.Browsable(False), ComponentModel.Description(""), ComponentModel.DefaultValue(0), ComponentModel.Category("")> _
        Public Overridable Property Selected() As Boolean
            Get
                Return _Selected
            End Get
            Set(ByVal value As Boolean)
                If value <> _Selected Then
                    _Selected = value
                    OnSelectedChanged()
                End If
            End Set
        End Property

        Protected Overridable Sub OnSelectedChanged()
            RaiseEvent SelectedChanged(Me, New EventArgs)
        End Sub

        ''' <summary>
        ''' New zones default to Rectangle; the constructor that takes a circle sets ZoneType to
        ''' Circle.
        ''' </summary>
        Private _ZoneType As ZoneTypeENum = ZoneTypeENum.Rectangle
        <ComponentModel.Browsable(False), ComponentModel.Description(""), ComponentModel.DefaultValue(0), ComponentModel.Category("")> _
        Public Overridable Property ZoneType() As ZoneTypeENum
            Get
                Return _ZoneType
            End Get
            Set(ByVal value As ZoneTypeENum)
                If value <> _ZoneType Then
                    _ZoneType = value
                    OnZoneTypeChanged()
                End If
            End Set
        End Property

        Protected Overridable Sub OnZoneTypeChanged()
            RaiseEvent ZoneTypeChanged(Me, New EventArgs)
        End Sub

        Private _Tag As Object
        <ComponentModel.Browsable(True), ComponentModel.Description(""), ComponentModel.DefaultValue(0), ComponentModel.Category("")> _
        Public Overridable Property Tag() As Object
            Get
                Return _Tag
            End Get
            Set(ByVal value As Object)
                ' Like Rectangle, Tag raises its event on every assignment, even when the same
                ' object is assigned again.
                _Tag = value
                OnTagChanged()
            End Set
        End Property

        Protected Overridable Sub OnTagChanged()
            RaiseEvent TagChanged(Me, New EventArgs)
        End Sub

    End Class

#End Region

End Namespace
