''' <summary>
''' The power tasks, the tray menu and the update link, each driven through Form1 as a user would.
''' The stand-ins in stubs/, first on PATH, log each command that the program runs to STUB_LOG.
''' </summary>
Public Class PowerTaskTests
    Implements IDisposable

    ''' <summary>
    ''' Cancelling a pending task logs this line, whether by the Cancel button or by confirming a
    ''' close, so the tests append it after a scheduled task's command.
    ''' </summary>
    Private Const Abort As String = "cmd /c shutdown /a"
    ' Each task's command, in the order Shutdown, Restart, Sign out, Sleep, Hibernate.
    Private Shared ReadOnly Commands As String() = {"cmd /c shutdown /s /f -t 00", "cmd /c shutdown /r /f -t 00", "cmd /c shutdown /l /f",
        "cmd /c powershell -NoProfile -Command Add-Type -AssemblyName System.Windows.Forms; [System.Windows.Forms.Application]::SetSuspendState('Suspend', $false, $false)",
        "cmd /c shutdown /h /f -t 00"}
    ''' <summary>
    ''' Each test gets a fresh empty temp file, so Logged counts only the commands that this test
    ''' caused.
    ''' </summary>
    Private ReadOnly log As String = IO.Path.GetTempFileName()
    Private ReadOnly form As New Global.AceShutdown.Form1

    Public Sub New()
        ' STUB_LOG must be set before anything runs a command, because every logged line is
        ' written to this file.
        Environment.SetEnvironmentVariable("STUB_LOG", log)
        ' Showing the form raises Load, which puts up one box; Answering fails unless exactly that
        ' one box appears.
        Ui.Answering(AddressOf form.Show, {"OK"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A disabled Start button means a task is pending, and closing then asks for confirmation,
        ' so OK is given; otherwise no box may appear.
        If Not form.IsDisposed Then Ui.Answering(AddressOf form.Close, If(form.Start_Power_Button.Enabled, {}, {"OK"}))
        ' The log is deleted only after closing, because confirming a close with a task pending
        ' still writes the abort line.
        IO.File.Delete(log)
    End Sub

    ''' <summary>
    ''' Waits until the log holds at least count lines (each child runs asynchronously), then a
    ''' little longer so that a surplus line shows too, and returns them all.
    ''' </summary>
    Private Function Logged(count As Integer) As String()
        ' Commands are logged asynchronously, so the file is polled for up to 10 seconds.
        Ui.PumpUntil(Function() IO.File.ReadAllLines(log).Length >= count, 10)
        ' The predicate never holds, so this always waits the full 0.3 s, even for Logged(0).
        Ui.PumpUntil(Function() False, 0.3)
        Return IO.File.ReadAllLines(log)
    End Function

    Private Sub Schedule(task As RadioButton, minutes As Integer)
        task.PerformClick()
        form.Mins_NumericUpDown.Value = minutes
        ' An empty answer list asserts that Start raises no box once a task and a time are both
        ' set.
        Ui.Answering(AddressOf form.Start_Power_Button.PerformClick, {})
    End Sub

    Private Function Pending() As Boolean()
        ' Tests assert either all true or all false, so a half-scheduled form fails both checks.
        Return {form.Timer1.Enabled, Not form.Start_Power_Button.Enabled, Not form.Shutdown_Radio_Button.Enabled, Not form.Restart_Radio_Button.Enabled,
            Not form.Signout_Radio_Button.Enabled, Not form.Sleep_Radio_Button.Enabled, Not form.Hibernate_Radio_Button.Enabled,
            Not form.Hours_NumericUpDown.Enabled, Not form.Mins_NumericUpDown.Enabled}
    End Function

    <Fact>
    Public Sub StartSchedulesTheCheckedTaskOnlyWithATimeAndATask()
        Assert.Equal({"Enter when you would like to perform the power task"}, Ui.Answering(AddressOf form.Start_Power_Button.PerformClick, {"OK"}))
        form.Mins_NumericUpDown.Value = 2
        Assert.Equal({"Select a power task to perform"}, Ui.Answering(AddressOf form.Start_Power_Button.PerformClick, {"OK"}))
        Assert.DoesNotContain(True, Pending())

        ' These two readings bracket the clock read inside Schedule: at 10:59:59.9 they give 11:01
        ' and 11:02, and the label must match one of them.
        Dim before As String = Date.Now.AddMinutes(2).ToString("hh:mm tt")
        Schedule(form.Shutdown_Radio_Button, 2)
        Dim after As String = Date.Now.AddMinutes(2).ToString("hh:mm tt")
        Assert.DoesNotContain(False, Pending())
        ' 2 minutes times 60000 ms gives 120000.
        Assert.Equal(120000, form.Timer1.Interval)
        Assert.True(form.Task_Perform_Time_Label.Visible)
        Assert.Contains(form.Task_Perform_Time_Label.Text, {"System will Shutdown at: " & before, "System will Shutdown at: " & after})
        ' Even with zero expected lines, Logged waits 0.3 s, so a command that Start ran early
        ' would still show up.
        Assert.Empty(Logged(0))
    End Sub

    <Fact>
    Public Sub TheDelayEndsWithTheCheckedTasksOwnCommandOnce()
        Dim tasks As RadioButton() = {form.Shutdown_Radio_Button, form.Restart_Radio_Button, form.Signout_Radio_Button, form.Sleep_Radio_Button, form.Hibernate_Radio_Button}
        Dim expected As New List(Of String)
        ' The log is shared across iterations, so the expected list keeps growing: task t has 2t+1
        ' lines after firing and 2t+2 after cancelling.
        For task As Integer = 0 To 4
            Schedule(tasks(task), 1)
            form.Timer1.Interval = 50 ' the minute's wait, cut short
            expected.Add(Commands(task))
            Assert.Equal(expected, Logged(expected.Count))
            ' With the timer stopped it cannot fire again, and a repeat would show as a surplus
            ' line.
            Assert.False(form.Timer1.Enabled)
            form.Cancel_Power_Button.PerformClick()
            expected.Add(Abort)
            Assert.Equal(expected, Logged(expected.Count))
        Next
    End Sub

    <Fact>
    Public Sub CancelAbortsThePendingTask()
        Schedule(form.Restart_Radio_Button, 1)
        form.Cancel_Power_Button.PerformClick()
        Assert.DoesNotContain(True, Pending())
        Assert.Equal("Task Aborted", form.Task_Perform_Time_Label.Text)
        ' Exactly one line also proves that Restart's own command never ran.
        Assert.Equal({Abort}, Logged(1))

        ' Started again with the same task, the label names that task, not the abort.
        form.Start_Power_Button.PerformClick()
        ' Only the prefix is checked, because the time depends on the clock.
        Assert.StartsWith("System will Restart at: ", form.Task_Perform_Time_Label.Text)
    End Sub

    <Fact>
    Public Sub ClosingWithATaskPendingAsksFirst()
        Schedule(form.Sleep_Radio_Button, 1)
        ' Answering Cancel keeps the window open and the task pending, with nothing logged.
        Dim asked As List(Of String) = Ui.Answering(AddressOf form.Close, {"Cancel"})
        Assert.Equal({"You still have a power task active this will be cancelled when you leave."}, asked)
        Assert.True(form.Visible)
        Assert.DoesNotContain(False, Pending())
        Assert.Empty(Logged(0))

        Ui.Answering(AddressOf form.Close, {"OK"})
        Assert.True(form.IsDisposed)
        Assert.Equal({Abort}, Logged(1))
    End Sub

    <Fact>
    Public Sub MinimizeHidesTheWindowUntilTheTrayIconIsDoubleClicked()
        ' Under Mono each change of ShowInTaskbar raises Load again, disclaimer and all.
        Ui.Answering(AddressOf form.Minimize_System_Tray_Button.PerformClick, {"OK"})
        Assert.False(form.Visible)
        Assert.False(form.ShowInTaskbar)

        ' NotifyIcon has no public way to raise a double-click, so its protected handler is called
        ' through reflection.
        Dim doubleClick As Reflection.MethodInfo = GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The clicks count is 2, with the position and wheel delta at zero.
        Ui.Answering(Sub() doubleClick.Invoke(form.NotifyIcon1, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)}), {"OK"})
        Assert.True(form.Visible)
        Assert.True(form.ShowInTaskbar)
    End Sub

    <Fact>
    Public Sub TrayMenuRunsEachTaskAtOnce()
        Dim items As ToolStripItem() = {form.System_Tray_ContextMenu_Shutdown, form.System_Tray_ContextMenu_Restart, form.System_Tray_ContextMenu_Signout,
            form.System_Tray_ContextMenu_Sleep, form.System_Tray_ContextMenu_Hibernate}
        For item As Integer = 0 To 4
            items(item).PerformClick()
            ' Each item runs its command at once, without a timer, so the log is compared with the
            ' first item+1 commands in order.
            Assert.Equal(Commands.Take(item + 1), Logged(item + 1))
        Next
    End Sub

    <Fact>
    Public Sub UpdateLinkOpensTheDownloadPage()
        ' Label has no PerformClick, so the protected Control.OnClick raises Click instead.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.Check_For_Updates_Label, {EventArgs.Empty})
        Assert.Equal({"explorer.exe https://www.vendor.example/downloads/aceshutdown/"}, Logged(1))
    End Sub

End Class
