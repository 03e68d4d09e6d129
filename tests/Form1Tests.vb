Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit

' Each test drives Form1 as the program builds it, against Mono's registry holding the ImmersiveShell key
' as Windows 8 does. What the tests find under that key is put back when each test ends.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' ShellKey is relative to HKEY_CURRENT_USER, and its Switcher subkey holds the values that
    ''' Form1 reads and writes.
    ''' </summary>
    Const ShellKey = "Software\Microsoft\Windows\CurrentVersion\ImmersiveShell"
    Const SwitcherKey = ShellKey & "\Switcher"
    ''' <summary>
    ''' Field initializers run before the constructor, so this records whether ImmersiveShell
    ''' existed before the constructor's CreateSubKey can create it. Dispose deletes the whole
    ''' ImmersiveShell tree only when the test created it.
    ''' </summary>
    ReadOnly createdShellKey As Boolean = Registry.CurrentUser.OpenSubKey(ShellKey) Is Nothing
    ''' <summary>
    ''' Holds the Switcher values found before the test, keyed by value name, so that Dispose can
    ''' write them back.
    ''' </summary>
    ReadOnly saved As New Dictionary(Of String, Object)
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so each test gets its own Form1 and
    ''' its own save and restore of the registry.
    ''' </summary>
    ReadOnly form As New Form1()

    Public Sub New()
        ' CreateSubKey opens the key or creates it, so reading names works even where Switcher is
        ' absent. The tree is then deleted so that every test starts with no stored settings.
        Dim switcher = Registry.CurrentUser.CreateSubKey(SwitcherKey)
        For Each name In switcher.GetValueNames()
            saved(name) = switcher.GetValue(name)
        Next
        Registry.CurrentUser.DeleteSubKeyTree(SwitcherKey)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        If createdShellKey Then
            Registry.CurrentUser.DeleteSubKeyTree(ShellKey)
        Else
            ' Passing False tolerates a Switcher key that is absent at the end of the test. When
            ' nothing was saved, Switcher is left deleted rather than recreated empty.
            Registry.CurrentUser.DeleteSubKeyTree(SwitcherKey, False)
            If saved.Count > 0 Then
                Dim switcher = Registry.CurrentUser.CreateSubKey(SwitcherKey)
                For Each value In saved
                    switcher.SetValue(value.Key, value.Value)
                Next
            End If
        End If
    End Sub

    Private Function Slider(name As String) As TrackBar
        ' Looks the control up by Name among the form's top-level Controls.
        Return DirectCast(form.Controls(name), TrackBar)
    End Function

    Private Function Stored(name As String) As Object
        Dim switcher = Registry.CurrentUser.OpenSubKey(SwitcherKey)
        ' Checks the value kind before reading it, so a value stored as a string fails here
        ' instead of in the caller's Integer comparison.
        Assert.Equal(RegistryValueKind.DWord, switcher.GetValueKind(name))
        Return switcher.GetValue(name)
    End Function

    ' Presses a button of the shown form and returns the text of each message box it opened, closing
    ' each from a timer that runs inside the box's modal loop.
    Private Function Press(buttonName As String) As List(Of String)
        Dim shown As New List(Of String)
        ' This timer's Tick is dispatched by the message loop, and the modal message box runs its
        ' own loop, so the handler fires while PerformClick is still blocked.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    ' Every open form other than the test's Form1 is treated as a message box.
                    ' ToList takes a snapshot first, because Close changes OpenForms during
                    ' enumeration.
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                        ' The box's text is read by reflection from the non-public msgbox_text
                        ' field of Mono's message box form.
                        shown.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                        box.Close()
                    Next
                End Sub
            closer.Start()
            ' PerformClick returns only after the click handler's boxes are closed. Ending the
            ' Using block then disposes the timer.
            DirectCast(form.Controls(buttonName), Button).PerformClick()
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub StartCreatesForm1AsMainForm()
        ' Uses reflection because My.MyApplication is not public. Calling OnCreateMainForm
        ' directly sets MainForm without running the application.
        Dim appType = GetType(Form1).Assembly.GetType("Modern_Apps_Closing_Behaviour_Customizer.My.MyApplication")
        Dim app = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Using main As Form = appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
            Assert.IsType(Of Form1)(main)
        End Using
    End Sub

    ''' <summary>
    ''' In every row the height label shows 100 minus the slider value, for example 20 shows "80 %".
    ''' The second row stores nothing and expects 2000 and 20.
    ''' </summary>
    <Theory>
    <InlineData(1500, 30, 1500, 30, "1500 ms", "70 %")>
    <InlineData(Nothing, Nothing, 2000, 20, "2000 ms", "80 %")>
    <InlineData(5000, 30, 10, 30, "10 ms", "70 %")>
    Public Sub LoadShowsStoredSettings(closing As Object, height As Object, closingValue As Integer, heightValue As Integer, closingText As String, heightText As String)
        Dim switcher = Registry.CurrentUser.CreateSubKey(SwitcherKey)
        If closing IsNot Nothing Then switcher.SetValue("CloseDWellTimeout", closing, RegistryValueKind.DWord)
        If height IsNot Nothing Then switcher.SetValue("MouseCloseThresholdPercent", height, RegistryValueKind.DWord)
        ' Show raises Load, which is where the form reads the stored values.
        form.Show()
        Assert.Equal(closingValue, Slider("ClosingTimeVS").Value)
        Assert.Equal(heightValue, Slider("HeightVS").Value)
        Assert.Equal(closingText, form.Controls("ClosingLabel").Text)
        Assert.Equal(heightText, form.Controls("HeightLabel").Text)
    End Sub

    <Fact>
    Public Sub ScrollingUpdatesTheLabels()
        form.Show()
        ' Setting Value does not raise Scroll. Invoking the protected OnScroll raises it as a user
        ' drag would, so 35 should show "65 %".
        Dim onScroll = GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance)
        Slider("ClosingTimeVS").Value = 750
        onScroll.Invoke(Slider("ClosingTimeVS"), {EventArgs.Empty})
        Slider("HeightVS").Value = 35
        onScroll.Invoke(Slider("HeightVS"), {EventArgs.Empty})
        Assert.Equal("750 ms", form.Controls("ClosingLabel").Text)
        Assert.Equal("65 %", form.Controls("HeightLabel").Text)
    End Sub

    <Fact>
    Public Sub ApplyWritesTheSettingsAndRestartsExplorer()
        ' Starts a stub explorer from a stubs folder four levels above the test output. The
        ' Finally block kills it if Apply did not end it, so a failing test leaves no process
        ' running.
        Dim explorer = Process.Start(IO.Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "stubs", "explorer"))
        Try
            form.Show()
            Slider("ClosingTimeVS").Value = 700
            Slider("HeightVS").Value = 40
            Assert.Equal({"Successfully applied changes!"}, Press("Apply"))
            ' The single height slider is written to both the mouse and the touch threshold
            ' values.
            Assert.Equal(700, Stored("CloseDWellTimeout"))
            Assert.Equal(40, Stored("MouseCloseThresholdPercent"))
            Assert.Equal(40, Stored("TouchCloseThresholdPercent"))
            Assert.True(explorer.HasExited)
        Finally
            If Not explorer.HasExited Then explorer.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Each preset button sets both sliders and applies them, showing one message box. For setbest,
    ''' 75 shows "25 %".
    ''' </summary>
    <Theory>
    <InlineData("RestoreDefaults", 2000, 20, "2000 ms", "80 %")>
    <InlineData("setbest", 400, 75, "400 ms", "25 %")>
    Public Sub PresetButtonsSetAndApply(buttonName As String, closing As Integer, height As Integer, closingText As String, heightText As String)
        form.Show()
        Slider("ClosingTimeVS").Value = 1000
        Slider("HeightVS").Value = 50
        Assert.Equal({"Successfully applied changes!"}, Press(buttonName))
        Assert.Equal(closing, Slider("ClosingTimeVS").Value)
        Assert.Equal(height, Slider("HeightVS").Value)
        Assert.Equal(closingText, form.Controls("ClosingLabel").Text)
        Assert.Equal(heightText, form.Controls("HeightLabel").Text)
        Assert.Equal(closing, Stored("CloseDWellTimeout"))
        Assert.Equal(height, Stored("MouseCloseThresholdPercent"))
        Assert.Equal(height, Stored("TouchCloseThresholdPercent"))
    End Sub

    <Theory>
    <InlineData("qu1", "Closing time is the time taken to close the app")>
    <InlineData("qu2", "Height to drag (in percent) means the distance from top to bottom")>
    Public Sub QuestionButtonsExplainTheirSetting(buttonName As String, help As String)
        form.Show()
        Dim shown = Press(buttonName)
        Assert.Single(shown)
        ' Only the start of the help text is checked.
        Assert.StartsWith(help, shown(0))
    End Sub

End Class
