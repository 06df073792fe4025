''' <summary>
''' Each test shows Form1 as the program does, with its own timers running, on a new folder that
''' stands in for the simulator (FSUIPC_SIM). The connection is shared, so the tests stay in one class.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The folder is only created by Connect, so until then the panel finds no simulator.
    ''' </summary>
    Private ReadOnly Sim As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Panel As New GSXRemote.Form1

    Public Sub New()
        ' Set before the panel exists, so its first connection attempt already looks at this
        ' test's folder.
        Environment.SetEnvironmentVariable("FSUIPC_SIM", Sim)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Panel.Dispose()
        ' Some tests delete the folder themselves, hence the check before deleting.
        If Directory.Exists(Sim) Then Directory.Delete(Sim, True)
    End Sub

    Private Sub Connect(menu As String())
        ' The folder's existence is what lets Open succeed, and the menu is written before Show so
        ' the first refresh already finds it.
        Directory.CreateDirectory(Sim)
        File.WriteAllLines(Path.Combine(Sim, "menu.txt"), menu)
        Panel.Show()
        WaitFor(Function() Status() = "Connected")
    End Sub

    Private Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline = Date.Now.AddSeconds(10)
        ' DoEvents lets the form's timers run on this thread; without it the condition could never
        ' change. After ten seconds the final assert fails rather than hanging.
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    Private Function Status() As String
        Return CType(Panel.Controls("StatusStrip1"), StatusStrip).Items("ToolStripStatusLabel1").Text
    End Function

    Private Function Button(number As Integer) As Button
        Return Panel.Controls("Button" & number)
    End Function

    Private Function OptionsShown() As Integer
        ' Counts visible buttons among Button1 to Button10 only; Button11 is the show/hide toggle.
        Return Enumerable.Range(1, 10).Count(Function(number) Button(number).Visible)
    End Function

    Private Shared Function Menu(optionCount As Integer) As String()
        ' Menu(3) gives the prompt and then "Option 1" to "Option 3"; Menu(0) is the prompt alone,
        ' which TextMenu reads as no menu.
        Return {"Select a service"}.Concat(Enumerable.Range(1, optionCount).Select(Function(number) "Option " & number)).ToArray()
    End Function

    Private Function LastKey() As String
        ' The stub appends each key, so the last line is the latest key sent.
        Return File.ReadAllLines(Path.Combine(Sim, "keys.txt")).Last()
    End Function

    <Fact>
    Public Sub ConnectsOnceTheSimulatorIsThereAndAgainAfterItCloses()
        Panel.Show()
        WaitFor(Function() Status() = "Disconnected")
        ' The panel is disconnected here, so this click must not throw for the test to go on.
        Button(11).PerformClick()
        Connect(Menu(1))
        WaitFor(Function() Button(1).Visible)
        ' With the folder gone, RefreshData throws as a dropped connection would.
        Directory.Delete(Sim, True)
        WaitFor(Function() Status() = "Disconnected")
        Assert.False(Button(1).Visible)
        Connect(Menu(1))
        WaitFor(Function() Button(1).Visible)
    End Sub

    <Fact>
    Public Sub MirrorsTheMenuAndHidesItWhenItHasNoOptions()
        Connect(Menu(3))
        WaitFor(Function() Panel.Controls("Label1").Text = "Select a service")
        Assert.Equal(Menu(3).Skip(1), {Button(1).Text, Button(2).Text, Button(3).Text})
        Assert.Equal(3, OptionsShown())
        File.WriteAllLines(Path.Combine(Sim, "menu.txt"), Menu(0))
        WaitFor(Function() OptionsShown() = 0)
        Assert.Equal("Show GSX Menu", Button(11).Text)
    End Sub

    <Fact>
    Public Sub Button11ShowsAndHidesTheMenu()
        Connect(Menu(0))
        Button(11).PerformClick()
        ' The flags Shift and Control print as "Shift, Control", which the stub turns into
        ' "Shift+Control+" before the key.
        Assert.Equal("Shift+Control+F12", LastKey())
        Assert.Equal("Hide GSX Menu", Button(11).Text)
        File.WriteAllLines(Path.Combine(Sim, "menu.txt"), Menu(1))
        WaitFor(Function() Button(1).Visible)
        Button(11).PerformClick()
        Assert.Equal("Shift+Control+F12", LastKey())
        Assert.Equal("Show GSX Menu", Button(11).Text)
    End Sub

    <Fact>
    Public Sub AnOptionIsSentAsItsDigitAndTheButtonsAreRefilled()
        Connect(Menu(10))
        WaitFor(Function() OptionsShown() = 10)
        Button(2).PerformClick()
        Assert.Equal("D2", LastKey())
        Assert.Equal("Option 2", Button(2).Text)
        Button(10).PerformClick()
        ' The tenth option is sent as the digit 0.
        Assert.Equal("D0", LastKey())
        Assert.Equal("Option 10", Button(10).Text)
    End Sub

    <Fact>
    Public Sub ShowsTenOptionsAtMostAndHidesThoseLeftOverByALongerMenu()
        Connect(Menu(11))
        WaitFor(Function() OptionsShown() = 10)
        Assert.Equal("Option 10", Button(10).Text)
        ' Shrinking from eleven options to two checks that Button3 to Button10 are hidden again.
        File.WriteAllLines(Path.Combine(Sim, "menu.txt"), Menu(2))
        WaitFor(Function() OptionsShown() = 2)
    End Sub
End Class
