Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its own start does (My.Application creating DBigCalculator) on an STA
''' thread of its own, and works its forms on that thread, where the default instances live.
''' While an action waits in a modal window, each answer acts there in turn: a String clicks that
''' button of the open message box, an Action runs once a dialog of the program is active.
''' </summary>
Public NotInheritable Class Calculator
    Implements IDisposable

    Private Const Patience As Integer = 15000
    Private ReadOnly thread As Thread
    Private ReadOnly loaded As New ManualResetEventSlim
    Private main As DBigCalculator
    Private seen As Form
    Private failed As Exception

    ''' <summary>The calculator's default instance; read it only inside an action.</summary>
    Public Shared ReadOnly Property F As DBigCalculator
        Get
            Return My.MyProject.Forms.DBigCalculator
        End Get
    End Property

    ''' <summary>The dialog of type T that is open now; read it only inside an action.</summary>
    Public Shared Function Dialog(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Clicks the buttons in turn; call it inside an action.</summary>
    Public Shared Sub Click(ParamArray buttons() As Button)
        For Each b In buttons
            b.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Presses keys as Windows delivers them with KeyPreview on: KeyDown, KeyPress (for a character)
    ''' and KeyUp reach the form's handlers first, then the focused box's unless handled. A
    ''' character is given as text, a key (with its modifiers) as Keys. Call it inside an action.
    ''' </summary>
    Public Shared Sub Press(ParamArray strokes() As Object)
        For Each stroke In strokes
            If TypeOf stroke Is Keys Then
                Deliver(New KeyEventArgs(CType(stroke, Keys)), Nothing)
            Else
                For Each ch As Char In CStr(stroke)
                    ' A sign's own key code (an OEM key) is in none of the form's key tables.
                    Dim code = If(Char.IsLetterOrDigit(ch), CType(AscW(Char.ToUpper(ch)), Keys), Keys.Oem8)
                    Deliver(New KeyEventArgs(code Or If(Char.IsUpper(ch), Keys.Shift, Keys.None)), ch)
                Next
            End If
        Next
    End Sub

    Private Shared Sub Deliver(e As KeyEventArgs, ch As Char?)
        Dim box As Control = If(F.tbNum.Focused, F.tbNum, If(F.tbFormula.Focused, CType(F.tbFormula, Control), Nothing))
        Raise("OnKeyDown", e, box)
        If ch.HasValue Then Raise("OnKeyPress", New KeyPressEventArgs(ch.Value), box)
        Raise("OnKeyUp", New KeyEventArgs(e.KeyData), box)
    End Sub

    Private Shared Sub Raise(name As String, e As EventArgs, box As Control)
        Dim handler = GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance)
        handler.Invoke(F, {e})
        Dim handled = If(TypeOf e Is KeyEventArgs, DirectCast(e, KeyEventArgs).Handled, DirectCast(e, KeyPressEventArgs).Handled)
        If box IsNot Nothing AndAlso Not handled Then handler.Invoke(box, {e})
    End Sub

    ''' <summary>A first start: the settings are forgotten and the notice is accepted.</summary>
    Public Shared Function FirstStart() As Calculator
        Forget()
        Return New Calculator("Yes")
    End Function

    ''' <summary>Removes the saved settings, as for a new user.</summary>
    Public Shared Sub Forget()
        ' Mono keeps them in <local data>/<company>/<assembly>_<evidence>/user.config.
        Dim data = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each d In IO.Directory.GetDirectories(data).SelectMany(Function(company) IO.Directory.GetDirectories(company, GetType(Calculator).Assembly.GetName().Name & "_*"))
            IO.Directory.Delete(d, True)
        Next
        My.MySettings.Default.Reload()
    End Sub

    ''' <summary>
    ''' Starts the program and answers what its start shows (the notice). The default instance that
    ''' OnCreateMainForm hands to the application is watched for Shown, which follows its Load.
    ''' </summary>
    Public Sub New(ParamArray answers() As Object)
        thread = New Thread(Sub()
                                main = F
                                AddHandler main.Shown, Sub() loaded.Set()
                                My.MyProject.Application.Run(New String() {})
                            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Dim limit = Date.Now.AddMilliseconds(Patience)
        Do Until main IsNot Nothing AndAlso main.IsHandleCreated
            If Date.Now > limit Then Throw New TimeoutException("the calculator did not start")
            Thread.Sleep(20)
        Loop
        Said = Answer(Nothing, answers)
        Do Until loaded.IsSet OrElse Not thread.IsAlive
            If Date.Now > limit Then Throw New TimeoutException("the calculator was not shown")
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The message boxes answered by the last call, as "title: text".</summary>
    Public Property Said As List(Of String)

    ''' <summary>True once the program has ended (its main form closed and its thread done).</summary>
    Public ReadOnly Property Ended As Boolean
        Get
            Return thread.Join(Patience)
        End Get
    End Property

    ''' <summary>Runs act on the program's thread and answers what it shows; returns Said.</summary>
    Public Function Run(act As Action, ParamArray answers() As Object) As List(Of String)
        failed = Nothing
        Dim done = main.BeginInvoke(act)
        Said = Answer(done, answers)
        If Not done.AsyncWaitHandle.WaitOne(Patience) Then Throw New TimeoutException("still waiting in: " & Windows())
        main.EndInvoke(done)
        If failed IsNot Nothing Then Throw failed
        Return Said
    End Function

    ''' <summary>Reads a value on the program's thread.</summary>
    Public Function [Get](Of T)(read As Func(Of T)) As T
        Return DirectCast(main.Invoke(read), T)
    End Function

    Private Function Answer(done As IAsyncResult, answers() As Object) As List(Of String)
        Dim answered As New List(Of String)
        For Each a In answers
            Dim limit = Date.Now.AddMilliseconds(Patience)
            Do
                Dim acted = [Get](Function() Act(a, answered))
                If acted Then Exit Do
                If done IsNot Nothing AndAlso done.IsCompleted Then main.EndInvoke(done)
                If Date.Now > limit OrElse (done IsNot Nothing AndAlso done.IsCompleted) Then
                    Throw New InvalidOperationException("nothing to answer with " & a.ToString() & " after " & String.Join(" | ", answered) & " in " & Windows())
                End If
                Thread.Sleep(20)
            Loop
        Next
        Return answered
    End Function

    ' On the program's thread: clicks the button titled a in an open message box, or runs the action
    ' a once a dialog of the program is the active form.
    Private Function Act(a As Object, answered As List(Of String)) As Boolean
        For Each w As Form In Application.OpenForms
            If IsBox(w) And TypeOf a Is String Then
                Dim b = w.Controls.OfType(Of Button)().FirstOrDefault(Function(c) c.Text = a)
                If b IsNot Nothing Then answered.Add(Shown(w)) : b.PerformClick() : Return True
            ElseIf TypeOf a Is [Delegate] AndAlso w IsNot main AndAlso w Is Form.ActiveForm Then
                ' The form's Activated comes once it is active, so a new one waits one more round.
                If w IsNot seen Then seen = w : Return False
                ' Posted, so that what it shows runs its own loop outside this call.
                w.BeginInvoke(Sub()
                                  Try
                                      DirectCast(a, [Delegate]).DynamicInvoke()
                                  Catch ex As Reflection.TargetInvocationException
                                      failed = ex.InnerException
                                  End Try
                              End Sub)
                Return True
            End If
        Next
        Return False
    End Function

    ' The open windows, for a failure's message.
    Private Function Windows() As String
        Return [Get](Function() String.Join(" / ", Application.OpenForms.Cast(Of Form).Select(Function(w) Shown(w))))
    End Function

    Private Shared Function IsBox(w As Form) As Boolean
        Return w.GetType().Name = "MessageBoxForm"
    End Function

    Private Shared Function Shown(w As Form) As String
        Dim text = w.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return w.Text & If(text Is Nothing, "", ": " & CStr(text.GetValue(w)))
    End Function

    ''' <summary>Closes the calculator as its window's close box does, and waits for the end.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not thread.IsAlive Then Return
        Try
            main.Invoke(Sub() main.Close())
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        End Try
        thread.Join(Patience)
    End Sub
End Class

''' <summary>
''' One started calculator shared by a class of rule tests, whose arithmetic reads its digits
''' settings (Nsize, Ksize1) from the loaded form.
''' </summary>
Public NotInheritable Class Started
    Implements IDisposable

    Public ReadOnly C As Calculator = Calculator.FirstStart()

    ''' <summary>
    ''' Runs Functs(name, a, b) on the program's thread, answering its message boxes; gives the
    ''' result as SjToMj_X2C shows it, or "error" when Functs returns -1.
    ''' </summary>
    Public Function Fn(name As String, a As String, Optional b As String = "1", Optional answers() As Object = Nothing) As String
        Dim shown As String = Nothing
        C.Run(Sub()
                  Dim z As New XGFloat(Calculator.F.Nsize)
                  shown = If(Functs(name, MjToSj_C2X(a), MjToSj_C2X(b), z) = -1, "error", SjToMj_X2C(z))
              End Sub, If(answers, New Object() {}))
        Return shown
    End Function

    ''' <summary>Sign, exponent and every kept word of Functs(name, a, b).</summary>
    Public Function Words(name As String, a As String, Optional b As String = "1") As String
        Return C.Get(Function()
                         Dim z As New XGFloat(Calculator.F.Nsize)
                         Functs(name, MjToSj_C2X(a), MjToSj_C2X(b), z)
                         Return Kept(z)
                     End Function)
    End Function

    ''' <summary>Sign, exponent and every kept word of z.</summary>
    Public Shared Function Kept(z As XGFloat) As String
        Return z.s & " e" & z.e & " " & String.Join(" ", z.m.Take(z.n + 4).Select(Function(w) w.ToString("0000000000")))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        C.Dispose()
    End Sub
End Class
