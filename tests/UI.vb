''' <summary>
''' Drives the program as a user would: answers its modal windows in turn (a message box by the
''' text of its button, a file dialog by the file names typed into it, any other window by an
''' action of the test), and runs the message loop while a test waits.
''' </summary>
Friend Module UI
    Private ReadOnly qAnswers As New Queue(Of Object)
    Private ReadOnly hsAnswered As New HashSet(Of Form)
    Private WithEvents tmrAnswer As Timer
    Public ReadOnly lstMessages As New List(Of String)

    Public Sub Answer(ByVal ParamArray oAnswers() As Object)
        If tmrAnswer Is Nothing Then tmrAnswer = New Timer With {.Interval = 50, .Enabled = True}
        For Each oAnswer As Object In oAnswers
            qAnswers.Enqueue(oAnswer)
        Next
    End Sub

    Public Sub Reset()
        qAnswers.Clear()
        lstMessages.Clear()
    End Sub

    Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not frmOpen.Modal OrElse Not frmOpen.Visible OrElse Not hsAnswered.Add(frmOpen) Then Continue For
            Dim oText As FieldInfo = frmOpen.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If oText IsNot Nothing Then lstMessages.Add(oText.GetValue(frmOpen))
            Dim oAnswer As Object = If(qAnswers.Count = 0, "", qAnswers.Dequeue)
            Dim oDo As Action(Of Form) = TryCast(oAnswer, Action(Of Form))
            If oAnswer.Equals("") Then
                lstMessages.Add("Unanswered window: " & frmOpen.Text)
                oDo = Sub(f) f.Close()
            ElseIf oDo Is Nothing AndAlso oText IsNot Nothing Then
                oDo = Sub(f) Click(f, oAnswer)
            ElseIf oDo Is Nothing Then
                oDo = Sub(f)
                          AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType Is GetType(ComboBox)).Text = oAnswer
                          Click(f, "Open", "Save")
                      End Sub
            End If
            ' Answered later, from the window's own message loop, so that a window it opens in turn
            ' is answered too.
            frmOpen.BeginInvoke(oDo, frmOpen)
        Next
    End Sub

    ''' <summary>
    ''' Clicks the first button within ctlParent whose text is one of sTexts.
    ''' </summary>
    Public Sub Click(ByVal ctlParent As Control, ByVal ParamArray sTexts() As String)
        Raise(AllControls(ctlParent).OfType(Of Button).First(Function(b) sTexts.Contains(b.Text.Replace("&", ""))), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Calls a control's own handler of a mouse or key event, as the event loop does for a user.
    ''' </summary>
    Public Sub Raise(ByVal ctl As Control, ByVal sHandler As String, ByVal oArgs As EventArgs)
        ctl.GetType.GetMethod(sHandler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {oArgs})
    End Sub

    ''' <summary>
    ''' Delivers a typed character to the control as the event loop does when it has the focus.
    ''' </summary>
    Public Sub Type(ByVal ctl As Control, ByVal cKey As Char)
        Const WM_CHAR As Integer = &H102
        ctl.Focus()
        Dim oMessage As Message = Message.Create(ctl.Handle, WM_CHAR, New IntPtr(AscW(cKey)), IntPtr.Zero)
        ctl.GetType.GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {oMessage})
    End Sub

    Public Function AllControls(ByVal ctlParent As Control) As IEnumerable(Of Control)
        Return ctlParent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Runs the message loop until bDone holds, for at most iSeconds.
    ''' </summary>
    Public Function WaitUntil(ByVal bDone As Func(Of Boolean), Optional ByVal iSeconds As Integer = 10) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(iSeconds)
        Do Until bDone()
            If Now > dtEnd Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Pump(Optional ByVal iMilliseconds As Integer = 300)
        Dim dtEnd As Date = Now.AddMilliseconds(iMilliseconds)
        WaitUntil(Function() Now > dtEnd)
    End Sub
End Module
