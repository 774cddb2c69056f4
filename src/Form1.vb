''' <summary>
''' Schedules a Windows power action (shut down, restart, sign out, sleep or hibernate) after a
''' delay the user chooses, and runs the same actions at once from a tray menu. Start stores the
''' delay in Timer1 and locks the task controls. Tick runs the checked task once and unlocks them.
''' Cancel, and closing the form while a task is pending, stop or abandon the schedule and run
''' "shutdown /a". Every action is a hidden cmd child process: sleep goes through PowerShell and the
''' others through shutdown.exe. On load the form shows its version, compares it with a version text
''' fetched over the web, and asks the user to accept a disclaimer or leave.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AS_Version_Label.Text = "Version: " & My.Application.Info.Version.ToString

        Try
            Dim wc As New System.Net.WebClient
            ' The text is trimmed before parsing so a trailing newline does not spoil it. A
            ' network error or a text that is not a version both end in the Catch.
            Dim webd As String = wc.DownloadString("https://updates.vendor.example/aslatestversion.txt")

            ' Version compares component by component, so 1.10 counts as newer than 1.9, which a
            ' plain string comparison would get wrong.
            If New Version(webd.Trim) > My.Application.Info.Version Then
                Me.Check_For_Updates_Label.Text = "New Update Available (click here to download)"
                Me.Check_For_Updates_Label.ForeColor = Color.Green
            End If

        Catch ex As Exception
            ' The label changes only on failure. When the fetched version is not newer, it keeps
            ' the text it already had.
            Me.Check_For_Updates_Label.Text = "No New Updates"
        End Try

        ' The disclaimer comes after the update check, so the check runs even when the user then
        ' cancels.
        Dim DialogResult As DialogResult = MessageBox.Show("This program will perform the power tasks you choose, this should not cause any problems. But if anything was to cause any problems we do not accept any responsibility and you are using the program at your own risk.", "AceShutdown", MessageBoxButtons.OKCancel)

        If DialogResult = vbCancel Then
            Me.Close()
        End If

    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' A disabled Start button is the marker of a pending task. Start disables it, and Cancel
        ' and Tick enable it again.
        If Me.Start_Power_Button.Enabled = False Then
            Dim DialogResult As DialogResult = MessageBox.Show("You still have a power task active this will be cancelled when you leave.", "AceShutdown", MessageBoxButtons.OKCancel)

            If DialogResult = vbCancel Then
                ' Cancelling keeps the form open, and Exit Sub skips disposing the tray icon,
                ' which is still needed.
                e.Cancel = True
                Exit Sub
            ElseIf DialogResult = vbOK Then
                Dim runCMD As New Process
                ' This runs the same abort command as the Cancel button before the form goes away.
                Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /a")
                startCMDInfo.UseShellExecute = False
                startCMDInfo.CreateNoWindow = True
                runCMD.StartInfo() = startCMDInfo
                runCMD.Start()
            End If
        End If

        ' Disposing the tray icon takes it out of the notification area as the form closes.
        Me.NotifyIcon1.Dispose()
    End Sub

    Private Sub Start_Power_Button_Click(sender As Object, e As EventArgs) Handles Start_Power_Button.Click

        Dim timespecified As Boolean
        timespecified = Me.Hours_NumericUpDown.Text & Me.Mins_NumericUpDown.Text

        Dim TaskNotSpecified As String
        ' The five Checked values join into a string such as "FalseTrueFalseFalseFalse". Only the
        ' all-False string means no task was chosen.
        TaskNotSpecified = Me.Shutdown_Radio_Button.Checked & Me.Restart_Radio_Button.Checked & Me.Signout_Radio_Button.Checked _
            & Me.Sleep_Radio_Button.Checked & Me.Hibernate_Radio_Button.Checked

        If timespecified = False Then
            MsgBox("Enter when you would like to perform the power task")
            Exit Sub
        ElseIf TaskNotSpecified = "FalseFalseFalseFalseFalse" Then
            MsgBox("Select a power task to perform")
            Exit Sub
        End If

        Dim Hours As Integer = Integer.Parse(Me.Hours_NumericUpDown.Text)
        Dim Mins As Integer = Integer.Parse(Me.Mins_NumericUpDown.Text)
        ' For example, 1 h 30 min gives ((1 * 60) + 30) * 60000 = 5,400,000 ms.
        Dim TotalMilliseconds As Integer = ((Hours * 60) + Mins) * 60000

        Me.Timer1.Interval = TotalMilliseconds
        ' The timer's first Tick comes only after the whole interval has passed, not at once.
        Me.Timer1.Start()

        ' Disabling Start is what tells the Closing handler that a task is pending.
        Me.Start_Power_Button.Enabled = False
        Me.Shutdown_Radio_Button.Enabled = False
        Me.Restart_Radio_Button.Enabled = False
        Me.Signout_Radio_Button.Enabled = False
        Me.Sleep_Radio_Button.Enabled = False
        Me.Hibernate_Radio_Button.Enabled = False
        Me.Hours_NumericUpDown.Enabled = False
        Me.Mins_NumericUpDown.Enabled = False

        ' The same hours and minutes give the wall-clock time shown to the user, so label and
        ' timer agree.
        Dim DateTimeNowAdded As DateTime = DateTime.Now.Add(New TimeSpan(Hours, Mins, 0))

        ' The checked task gives the "System will ... at: " prefix that the radio handlers show, as
        ' Cancel leaves "Task Aborted" in the label. For example, 2:05 PM plus 1 h 30 min shows "03:35 PM".
        Me.Task_Perform_Time_Label.Text = "System will " & Me.TabPage1.Controls.OfType(Of RadioButton).First(Function(r) r.Checked).Text & " at: " & DateTimeNowAdded.ToString("hh:mm tt")

        Me.Task_Perform_Time_Label.Visible = True

    End Sub

    Private Sub Cancel_Power_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Power_Button.Click
        ' This enables again the eight controls that Start disabled.
        Me.Start_Power_Button.Enabled = True
        Me.Shutdown_Radio_Button.Enabled = True
        Me.Restart_Radio_Button.Enabled = True
        Me.Signout_Radio_Button.Enabled = True
        Me.Sleep_Radio_Button.Enabled = True
        Me.Hibernate_Radio_Button.Enabled = True
        Me.Hours_NumericUpDown.Enabled = True
        Me.Mins_NumericUpDown.Enabled = True

        ' Stopping the timer is what cancels the scheduled task, because no shutdown command has
        ' run yet.
        Me.Timer1.Stop()

        Dim runCMD As New Process
        ' The abort also ends any pending system shutdown countdown. It runs even when no
        ' countdown exists.
        Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /a")
        startCMDInfo.UseShellExecute = False
        startCMDInfo.CreateNoWindow = True
        runCMD.StartInfo() = startCMDInfo
        runCMD.Start()

        Me.Task_Perform_Time_Label.Text = "Task Aborted"

    End Sub

    ''' <summary>
    ''' The timer is stopped after the task is started so that it fires only once, and the controls
    ''' are enabled again, as after a sleep or hibernate no task is pending.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        TimerPerformPowerTask()
        Me.Timer1.Stop()
        ' Unlike Cancel, this enables every control on TabPage1, not only the eight that Start
        ' disabled.
        For Each control As Control In Me.TabPage1.Controls
            control.Enabled = True
        Next
    End Sub

    Private Sub TimerPerformPowerTask()
        ' The checks are separate Ifs, so each block whose radio button is checked starts its own
        ' process.
        If Me.Shutdown_Radio_Button.Checked = True Then
            Dim runCMD As New Process
            ' /s shuts down, /f closes running applications without asking, and -t 00 sets a
            ' zero-second delay.
            Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /s /f -t 00")
            startCMDInfo.UseShellExecute = False
            startCMDInfo.CreateNoWindow = True
            runCMD.StartInfo() = startCMDInfo
            runCMD.Start()
        End If

        If Me.Restart_Radio_Button.Checked = True Then
            Dim runCMD As New Process
            ' /r restarts, with the same forced close and zero delay as shutdown.
            Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /r /f -t 00")
            startCMDInfo.UseShellExecute = False
            startCMDInfo.CreateNoWindow = True
            runCMD.StartInfo() = startCMDInfo
            runCMD.Start()
        End If

        If Me.Signout_Radio_Button.Checked = True Then
            Dim runCMD As New Process
            ' /l signs out the current user. It takes no timeout argument.
            Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /l /f")
            startCMDInfo.UseShellExecute = False
            startCMDInfo.CreateNoWindow = True
            runCMD.StartInfo() = startCMDInfo
            runCMD.Start()
        End If

        If Me.Sleep_Radio_Button.Checked = True Then
            Dim runCMD As New Process
            ' Sleep calls SetSuspendState with hibernate off, not shutdown.exe. Through rundll32 it would
            ' read rundll32's own arguments and hibernate wherever hibernation is on.
            Dim startCMDInfo As New ProcessStartInfo("cmd", "/c powershell -NoProfile -Command ""Add-Type -AssemblyName System.Windows.Forms; [System.Windows.Forms.Application]::SetSuspendState('Suspend', $false, $false)""")
            ' With UseShellExecute off, CreateNoWindow takes effect, so no console window flashes
            ' up.
            startCMDInfo.UseShellExecute = False
            startCMDInfo.CreateNoWindow = True
            runCMD.StartInfo() = startCMDInfo
            runCMD.Start()
        End If

        If Me.Hibernate_Radio_Button.Checked = True Then
            Dim runCMD As New Process
            ' /h hibernates at once, closing applications by force.
            Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /h /f -t 00")
            startCMDInfo.UseShellExecute = False
            startCMDInfo.CreateNoWindow = True
            runCMD.StartInfo() = startCMDInfo
            runCMD.Start()
        End If
    End Sub

    Private Sub Shutdown_Radio_Button_CheckedChanged(sender As Object, e As EventArgs) Handles Shutdown_Radio_Button.CheckedChanged
        ' Each radio handler writes only a task prefix with no time. Start later rewrites the
        ' whole label with the time added.
        Me.Task_Perform_Time_Label.Text = "System will Shutdown at: "
    End Sub

    Private Sub Restart_Radio_Button_CheckedChanged(sender As Object, e As EventArgs) Handles Restart_Radio_Button.CheckedChanged
        Me.Task_Perform_Time_Label.Text = "System will Restart at: "
    End Sub

    Private Sub Signout_Radio_Button_CheckedChanged(sender As Object, e As EventArgs) Handles Signout_Radio_Button.CheckedChanged
        Me.Task_Perform_Time_Label.Text = "System will Sign out at: "
    End Sub

    Private Sub Sleep_Radio_Button_CheckedChanged(sender As Object, e As EventArgs) Handles Sleep_Radio_Button.CheckedChanged
        Me.Task_Perform_Time_Label.Text = "System will Sleep at: "
    End Sub

    Private Sub Hibernate_Radio_Button_CheckedChanged(sender As Object, e As EventArgs) Handles Hibernate_Radio_Button.CheckedChanged
        Me.Task_Perform_Time_Label.Text = "System will Hibernate at: "
    End Sub

    Private Sub Minimize_System_Tray_Button_Click(sender As Object, e As EventArgs) Handles Minimize_System_Tray_Button.Click
        ' With the window hidden and gone from the taskbar, the tray icon is the only way back to
        ' the form.
        Me.ShowInTaskbar = False
        Me.Hide()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        ' Setting the state to Normal also brings the window back if it was minimized before it
        ' was hidden.
        Me.WindowState = FormWindowState.Normal
        Me.ShowInTaskbar = True
    End Sub

    Private Sub System_Tray_ContextMenu_Shutdown_Click(sender As Object, e As EventArgs) Handles System_Tray_ContextMenu_Shutdown.Click
        Dim runCMD As New Process
        ' Tray menu actions run at once, with no confirmation and no timer, whatever task is
        ' scheduled.
        Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /s /f -t 00")
        startCMDInfo.UseShellExecute = False
        startCMDInfo.CreateNoWindow = True
        runCMD.StartInfo() = startCMDInfo
        runCMD.Start()
    End Sub
    Private Sub System_Tray_ContextMenu_Restart_Click(sender As Object, e As EventArgs) Handles System_Tray_ContextMenu_Restart.Click
        Dim runCMD As New Process
        Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /r /f -t 00")
        startCMDInfo.UseShellExecute = False
        startCMDInfo.CreateNoWindow = True
        runCMD.StartInfo() = startCMDInfo
        runCMD.Start()
    End Sub
    Private Sub System_Tray_ContextMenu_Signout_Click(sender As Object, e As EventArgs) Handles System_Tray_ContextMenu_Signout.Click
        Dim runCMD As New Process
        Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /l /f")
        startCMDInfo.UseShellExecute = False
        startCMDInfo.CreateNoWindow = True
        runCMD.StartInfo() = startCMDInfo
        runCMD.Start()
    End Sub
    Private Sub System_Tray_ContextMenu_Sleep_Click(sender As Object, e As EventArgs) Handles System_Tray_ContextMenu_Sleep.Click
        Dim runCMD As New Process
        ' This is the same PowerShell SetSuspendState call as the scheduled sleep, with
        ' hibernation off.
        Dim startCMDInfo As New ProcessStartInfo("cmd", "/c powershell -NoProfile -Command ""Add-Type -AssemblyName System.Windows.Forms; [System.Windows.Forms.Application]::SetSuspendState('Suspend', $false, $false)""")
        startCMDInfo.UseShellExecute = False
        startCMDInfo.CreateNoWindow = True
        runCMD.StartInfo() = startCMDInfo
        runCMD.Start()
    End Sub
    Private Sub System_Tray_ContextMenu_Hibernate_Click(sender As Object, e As EventArgs) Handles System_Tray_ContextMenu_Hibernate.Click
        Dim runCMD As New Process
        Dim startCMDInfo As New ProcessStartInfo("cmd", "/c shutdown /h /f -t 00")
        startCMDInfo.UseShellExecute = False
        startCMDInfo.CreateNoWindow = True
        runCMD.StartInfo() = startCMDInfo
        runCMD.Start()
    End Sub

    Private Sub Check_For_Updates_Label_Click(sender As Object, e As EventArgs) Handles Check_For_Updates_Label.Click
        ' explorer.exe passes the address to the default web browser.
        System.Diagnostics.Process.Start("explorer.exe", "https://www.vendor.example/downloads/aceshutdown/")
    End Sub
End Class
