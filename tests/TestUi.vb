Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would under Mono: raises a control's events, pumps
''' messages until a condition holds, and answers the modal boxes (message boxes, file dialogs,
''' print previews) that the program opens.
''' </summary>
Public Module TestUi

    Private ReadOnly answers As New Queue(Of Tuple(Of DialogResult, String))
    Private answerTimer As Windows.Forms.Timer
    Private previewTicks As Integer
    ''' <summary>The texts of the message boxes answered, newest last.</summary>
    Public ReadOnly DialogTexts As New List(Of String)

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Makes this thread the UI thread, then shows the form and lets it load.</summary>
    Public Function Show(Of T As Form)(form As T, Optional waitIdle As Func(Of Boolean) = Nothing) As T
        UseUiThread()
        form.Show()
        PumpUntil(If(waitIdle, Function() True))
        Return form
    End Function

    Public Sub UseUiThread()
        If Not TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        End If
    End Sub

    ''' <summary>Calls the control's protected OnXxx method, which raises the event.</summary>
    Public Sub Raise(target As Object, onMethod As String, e As EventArgs)
        Dim m = target.GetType().GetMethod(onMethod, Flags, Nothing, New Type() {e.GetType()}, Nothing)
        If m Is Nothing Then m = target.GetType().GetMethods(Flags).First(Function(x) x.Name = onMethod AndAlso x.GetParameters().Length = 1)
        m.Invoke(target, New Object() {e})
    End Sub

    Public Sub Click(target As Control)
        UseUiThread()
        Raise(target, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps messages until the condition holds; False after the timeout.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), Optional timeoutMs As Integer = 30000) As Boolean
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    Public Sub Pump(ms As Integer)
        PumpUntil(Function() False, ms)
    End Sub

    ''' <summary>The newest open form of that type, or Nothing.</summary>
    Public Function Find(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>Disposes every open form, without the prompts of their closing events.</summary>
    Public Sub CloseAll()
        answers.Clear()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps until the window's worker is done and no get/send-all chain is pending.</summary>
    Public Function WaitIdle(form As Form, Optional timeoutMs As Integer = 60000) As Boolean
        Dim bw = CType(Field(form, "_BWSendMode"), ComponentModel.BackgroundWorker)
        Pump(100)
        Return PumpUntil(Function() Not bw.IsBusy AndAlso Not CBool(Field(form, "getOrsendALL")) AndAlso Not CBool(Field(form, "bLoadingAndSending")), timeoutMs)
    End Function

    ''' <summary>Reads a field of any access level.</summary>
    Public Function Field(target As Object, name As String) As Object
        Dim t = target.GetType()
        Do While t IsNot Nothing
            Dim f = t.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        Loop
        Throw New MissingFieldException(name)
    End Function

    ''' <summary>Calls a method of any access level.</summary>
    Public Function CallMethod(target As Object, name As String, ParamArray args() As Object) As Object
        Dim t = target.GetType()
        Do While t.GetMethod(name, Flags Or BindingFlags.DeclaredOnly) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetMethod(name, Flags Or BindingFlags.DeclaredOnly).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Queues the answer to the next modal box: a message box is closed with the result, a file
    ''' dialog gets the file name and OK (or Cancel), a print preview is closed once drawn.
    ''' </summary>
    Public Sub Answer(result As DialogResult, Optional fileName As String = Nothing)
        UseUiThread()
        answers.Enqueue(Tuple.Create(result, fileName))
        If answerTimer Is Nothing Then
            answerTimer = New Windows.Forms.Timer() With {.Interval = 300}
            AddHandler answerTimer.Tick, AddressOf AnswerTick
        End If
        answerTimer.Start()
    End Sub

    Public ReadOnly Property Unanswered As Integer
        Get
            Return answers.Count
        End Get
    End Property

    Private Sub AnswerTick(sender As Object, e As EventArgs)
        If answers.Count = 0 Then answerTimer.Stop() : Return
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            Dim name = f.GetType().FullName
            If name.EndsWith("MessageBoxForm") Then
                DialogTexts.Add(CStr(Field(f, "msgbox_text")))
                f.DialogResult = answers.Dequeue().Item1
                Return
            ElseIf TypeOf f Is PrintPreviewDialog Then
                ' Closed once the preview holds its pages, or after 30 s without them.
                previewTicks += 1
                If Field(CType(f, PrintPreviewDialog).PrintPreviewControl, "page_infos") Is Nothing AndAlso previewTicks < 100 Then Return
                previewTicks = 0
                answers.Dequeue()
                f.Close()
                Return
            End If
            Dim owner = FindFileDialog(f)
            If owner IsNot Nothing Then
                Dim a = answers.Dequeue()
                If a.Item1 = DialogResult.OK Then
                    CType(Field(owner, "fileNameComboBox"), ComboBox).Text = a.Item2
                    CallMethod(owner, "OnClickOpenSaveButton", Nothing, EventArgs.Empty)
                Else
                    CallMethod(owner, "OnClickCancelButton", Nothing, EventArgs.Empty)
                End If
                Return
            End If
        Next
    End Sub

    Private Function FindFileDialog(f As Form) As Object
        ' Only a modal dialog's form; its owner field is typed CommonDialog, so test the value.
        If Not f.Modal Then Return Nothing
        For Each fi In f.GetType().GetFields(Flags)
            If TypeOf fi.GetValue(f) Is FileDialog Then Return fi.GetValue(f)
        Next
        Return Nothing
    End Function

End Module
