Imports System.Threading

''' <summary>
''' Runs the forms on one thread with a message loop, as the program does, and answers the
''' dialogs that open on it by their captions.
''' </summary>
Public Class Gui

    Private Shared Marshaller As Form
    Private Shared Answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Public Shared Seen As New List(Of String)

    Private Shared Sub Start()
        Dim Ready As New ManualResetEvent(False)
        Dim FormsThread As New Thread(Sub()
                                          Marshaller = New Form
                                          Dim Handle As IntPtr = Marshaller.Handle
                                          Dim Poll As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                          AddHandler Poll.Tick, AddressOf Answer
                                          Ready.Set()
                                          Application.Run()
                                      End Sub)
        FormsThread.SetApartmentState(ApartmentState.STA)
        FormsThread.IsBackground = True
        FormsThread.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs Work on the forms' thread and gives back what it throws.
    ''' </summary>
    Public Shared Sub Run(ByVal Work As Action)
        SyncLock Answers
            If Marshaller Is Nothing Then Start()
        End SyncLock
        Marshaller.Invoke(Work)
    End Sub

    Public Shared Function [Get](Of T)(ByVal Work As Func(Of T)) As T
        Dim Result As T
        Run(Sub() Result = Work())
        Return Result
    End Function

    ''' <summary>
    ''' Starts Work on the forms' thread without waiting, for a click that opens a modal dialog.
    ''' </summary>
    Public Shared Sub Post(ByVal Work As Action)
        Run(Sub() Marshaller.BeginInvoke(Work))
    End Sub

    Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
        Dim Until As Date = Date.Now.AddSeconds(10)
        While Not [Get](Condition)
            If Date.Now > Until Then Throw New TimeoutException
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>
    ''' Raises a control's protected event method (OnKeyUp, OnMouseUp ...), as a key or mouse does.
    ''' </summary>
    Public Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        Run(Sub() GetType(Control).GetMethod(Method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {Args.GetType}, Nothing).Invoke(Target, {Args}))
    End Sub

    ''' <summary>
    ''' The next form shown with this caption is handed to Reply, on the forms' thread.
    ''' </summary>
    Public Shared Sub OnDialog(ByVal Caption As String, ByVal Reply As Action(Of Form))
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of String, Action(Of Form))(Caption, Reply))
        End SyncLock
    End Sub

    Public Shared Sub OnDialog(ByVal Caption As String, ByVal Result As DialogResult)
        OnDialog(Caption, Sub(Dialog) Dialog.DialogResult = Result)
    End Sub

    Private Shared Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each Shown As Form In Application.OpenForms.Cast(Of Form).ToList
            If Shown.IsDisposed OrElse Not Shown.Visible Then Continue For
            Dim Reply As Action(Of Form) = Nothing
            SyncLock Answers
                Dim Index As Integer = Answers.FindIndex(Function(Pair) Pair.Key = Shown.Text)
                If Index >= 0 Then Reply = Answers(Index).Value : Answers.RemoveAt(Index)
            End SyncLock
            If Reply IsNot Nothing Then
                Seen.Add(Shown.Text)
                Reply(Shown)
                Exit For
            End If
        Next
    End Sub

End Class
