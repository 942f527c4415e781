''' <summary>The start: the splash finds the meter and opens the window that fits it.</summary>
Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        TestUi.CloseAll()
        MeterStandIn.Reset()
    End Sub

    ''' <summary>Shows the splash with that meter (Nothing: none) and returns the window it opens.</summary>
    Private Shared Function StartWith(part As String) As Form
        ' Nothing detaches the meter, so the splash finds no meter at all.
        If part Is Nothing Then MeterStandIn.Detach() Else MeterStandIn.Attach(part)
        Dim splash = TestUi.Show(New SplashScreen())
        ' The splash disposes itself once it has opened the next window; PumpUntil gives False
        ' after 30 s, which fails the test.
        Assert.True(TestUi.PumpUntil(Function() splash.IsDisposed))
        ' Takes the newest open form as the window the splash opened.
        Dim opened = Application.OpenForms.Cast(Of Form)().Last()
        ' Only the meter windows have the worker and flags that WaitIdle reads; Field throws
        ' MissingFieldException on the chooser or the password prompt.
        If TypeOf opened Is C300 OrElse TypeOf opened Is M200 Then Assert.True(TestUi.WaitIdle(opened))
        Return opened
    End Function

    <Fact>
    Public Sub TheMeterPartNumberPicksTheWindow()
        Dim c300 = Assert.IsType(Of C300)(StartWith("58001316"))
        Assert.StartsWith("58001316", c300.partnumber.Text)
        ' Closes the C300 before the next start, so the form it opens is the newest.
        TestUi.CloseAll()
        Dim m200 = Assert.IsType(Of M200)(StartWith("52121556"))
        Assert.StartsWith("52121556", m200.partnumber.Text)
    End Sub

    <Fact>
    Public Sub NoMeterOrAnUnknownOneOpensTheChooserWhoseOkOpensTheChosenWindow()
        Assert.IsType(Of SelectMeter)(StartWith("12345678"))
        TestUi.CloseAll()
        Dim chooser = Assert.IsType(Of SelectMeter)(StartWith(Nothing))
        chooser.M200Button.Checked = True
        ' With no entry selected, OK leaves the chooser open, as the next assertion checks.
        chooser.ComboM200.SelectedIndex = -1
        TestUi.Click(chooser.ButtonOK)
        Assert.False(chooser.IsDisposed)
        chooser.ComboM200.SelectedIndex = 1
        TestUi.Click(chooser.ButtonOK)
        Dim m200 = TestUi.Find(Of M200)()
        Assert.True(TestUi.WaitIdle(m200))
        Assert.StartsWith("52121556", m200.partnumber.Text)
    End Sub

    <Fact>
    Public Sub ALockedMeterAsksForItsOwnPasswordOrOpensTheWindowReadOnly()
        ' These preset meter values make the C300 start show the password prompt first.
        MeterStandIn.SetValue("2800", "1")
        MeterStandIn.SetValue("0100", "01234")
        Dim prompt = Assert.IsType(Of MasterPassword)(StartWith("58001316"))
        ' OK with an empty box asks for a password rather than rejecting it.
        TestUi.Click(prompt.ButtonOK)
        Assert.Equal("Please enter the password", prompt.LabelMessage.Text)
        prompt.TextBoxPassword.Text = "4321"
        TestUi.Click(prompt.ButtonOK)
        Assert.Equal("Wrong password", prompt.LabelMessage.Text)
        Assert.Null(TestUi.Find(Of C300)())
        prompt.TextBoxPassword.Text = "1234"
        TestUi.Click(prompt.ButtonOK)
        Dim full = TestUi.Find(Of C300)()
        Assert.True(TestUi.WaitIdle(full))
        Assert.True(full.sendall.Enabled)
        Assert.Equal("01234", full.masterpass.Text)
        TestUi.CloseAll()

        prompt = Assert.IsType(Of MasterPassword)(StartWith("58001316"))
        ' The read-only path opens the window with send-all disabled and the master password
        ' masked.
        TestUi.Click(prompt.ButtonReadOnly)
        Dim readOnlyWindow = TestUi.Find(Of C300)()
        Assert.True(TestUi.WaitIdle(readOnlyWindow))
        Assert.False(readOnlyWindow.sendall.Enabled)
        Assert.Equal("*"c, readOnlyWindow.masterpass.PasswordChar)
    End Sub

End Class
