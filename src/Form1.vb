''' <summary>
''' A settings form that reads and writes how modern apps are closed by dragging, stored as DWORD
''' values under the current user's ImmersiveShell\Switcher registry key. Load reads the current
''' values into two scroll bars and their labels. Each scroll event keeps its label in step with its
''' bar. Apply writes the values, kills every Explorer process, then reports success; Restore
''' Defaults and the preset button set the bars and then call Apply.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any OS name containing "XP", "Vista" or "7" ends the program before the registry is
        ' touched.
        If My.Computer.Info.OSFullName.Contains("XP") Or My.Computer.Info.OSFullName.Contains("Vista") Or My.Computer.Info.OSFullName.Contains("7") Then
            MsgBox("This operating system is not supported!", vbCritical)
            End
        End If
        ' Errors skip to the next statement, so a missing ImmersiveShell key leaves both scroll
        ' bars at their designer values.
        On Error Resume Next
        Dim immersiveShell As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\ImmersiveShell", True)
        Dim switcher As Microsoft.Win32.RegistryKey = immersiveShell.CreateSubKey("Switcher")
        ' The second argument of GetValue is returned when the value is absent, so unset values
        ' read as 2000 ms and 20.
        ClosingTimeVS.Value = switcher.GetValue("CloseDWellTimeout", 2000)
        HeightVS.Value = switcher.GetValue("MouseCloseThresholdPercent", 20)
        switcher.Close()
        immersiveShell.Close()
        ClosingLabel.Text = ClosingTimeVS.Value & " ms"
        ' The label shows 100 minus the stored threshold, so a stored 20 reads "80 %".
        HeightLabel.Text = (100 - HeightVS.Value) & " %"
    End Sub

    Private Sub Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply.Click
        On Error Resume Next
        Dim immersiveShell As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\ImmersiveShell", True)
        Dim switcher As Microsoft.Win32.RegistryKey = immersiveShell.CreateSubKey("Switcher")
        switcher.SetValue("CloseDWellTimeout", ClosingTimeVS.Value, Microsoft.Win32.RegistryValueKind.DWord)
        switcher.SetValue("MouseCloseThresholdPercent", HeightVS.Value, Microsoft.Win32.RegistryValueKind.DWord)
        ' One scroll value feeds both the mouse and touch thresholds, but Load reads only the
        ' mouse one.
        switcher.SetValue("TouchCloseThresholdPercent", HeightVS.Value, Microsoft.Win32.RegistryValueKind.DWord)
        switcher.Close()
        immersiveShell.Close()
        ' The success message shows even if a write above failed, since errors are skipped.
        RestartExplorer()
        MsgBox("Successfully applied changes!", vbInformation)
    End Sub

    Private Sub ClosingTimeVS_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClosingTimeVS.Scroll
        ClosingLabel.Text = ClosingTimeVS.Value & " ms"
    End Sub

    Private Sub HeightVS_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeightVS.Scroll
        HeightLabel.Text = (100 - HeightVS.Value) & " %"
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.sampledev.example")
    End Sub

    Private Sub qu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qu1.Click
        MsgBox("Closing time is the time taken to close the app when you drag it (from the top) to the bottom. By default, this time is 2 seconds. When app is closed, you will see a flipping animation.", vbInformation)
    End Sub

    Private Sub qu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qu2.Click
        MsgBox("Height to drag (in percent) means the distance from top to bottom till which you have to drag the app to close it. By default, this height is almost the same as your screen's height (in pixels)." & Environment.NewLine & Environment.NewLine & "For example, if you set this value to 50%, you will have to drag a modern app from the top to 50% of the screen towards bottom to close it.", vbInformation)
    End Sub

    Private Sub RestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreDefaults.Click
        On Error Resume Next
        ' These match Load's fallback values, and Apply_Click then writes them and kills Explorer.
        ClosingTimeVS.Value = 2000
        ClosingLabel.Text = ClosingTimeVS.Value & " ms"
        HeightVS.Value = 20
        HeightLabel.Text = (100 - HeightVS.Value) & " %"
        Apply_Click(sender, e)
    End Sub

    Sub RestartExplorer()
        Dim exps() As Process
        ' The name has no ".exe", and each process is waited on while pumping messages so the form
        ' keeps responding.
        exps = Process.GetProcessesByName("EXPLORER")
        For Each exp As Process In exps
            exp.Kill()
            Do Until exp.HasExited
                Application.DoEvents()
            Loop
        Next
    End Sub

    Private Sub setbest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles setbest.Click
        On Error Resume Next
        ' This preset stores 75, which the label shows as "25 %".
        ClosingTimeVS.Value = 400
        ClosingLabel.Text = ClosingTimeVS.Value & " ms"
        HeightVS.Value = 75
        HeightLabel.Text = (100 - HeightVS.Value) & " %"
        Apply_Click(sender, e)
    End Sub

End Class
