<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Minimize_System_Tray_Button = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Warning_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Task_Perform_Time_Label = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Mins_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Hours_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Hibernate_Radio_Button = New System.Windows.Forms.RadioButton()
        Me.Cancel_Power_Button = New System.Windows.Forms.Button()
        Me.Start_Power_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Sleep_Radio_Button = New System.Windows.Forms.RadioButton()
        Me.Signout_Radio_Button = New System.Windows.Forms.RadioButton()
        Me.Restart_Radio_Button = New System.Windows.Forms.RadioButton()
        Me.Shutdown_Radio_Button = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Check_For_Updates_Label = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.System_Tray_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.System_Tray_ContextMenu_Shutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.System_Tray_ContextMenu_Restart = New System.Windows.Forms.ToolStripMenuItem()
        Me.System_Tray_ContextMenu_Signout = New System.Windows.Forms.ToolStripMenuItem()
        Me.System_Tray_ContextMenu_Sleep = New System.Windows.Forms.ToolStripMenuItem()
        Me.System_Tray_ContextMenu_Hibernate = New System.Windows.Forms.ToolStripMenuItem()
        Me.AS_Version_Label = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Mins_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hours_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.System_Tray_ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(570, 277)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Minimize_System_Tray_Button)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Warning_CheckBox)
        Me.TabPage1.Controls.Add(Me.Task_Perform_Time_Label)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Mins_NumericUpDown)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Hours_NumericUpDown)
        Me.TabPage1.Controls.Add(Me.Hibernate_Radio_Button)
        Me.TabPage1.Controls.Add(Me.Cancel_Power_Button)
        Me.TabPage1.Controls.Add(Me.Start_Power_Button)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Sleep_Radio_Button)
        Me.TabPage1.Controls.Add(Me.Signout_Radio_Button)
        Me.TabPage1.Controls.Add(Me.Restart_Radio_Button)
        Me.TabPage1.Controls.Add(Me.Shutdown_Radio_Button)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(562, 251)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "AutoPower"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Minimize_System_Tray_Button
        '
        Me.Minimize_System_Tray_Button.Location = New System.Drawing.Point(214, 189)
        Me.Minimize_System_Tray_Button.Name = "Minimize_System_Tray_Button"
        Me.Minimize_System_Tray_Button.Size = New System.Drawing.Size(110, 35)
        Me.Minimize_System_Tray_Button.TabIndex = 15
        Me.Minimize_System_Tray_Button.Text = "Minimize System Tray"
        Me.Minimize_System_Tray_Button.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(300, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "If you close AceShutdown the task will be cancelled."
        '
        'Warning_CheckBox
        '
        Me.Warning_CheckBox.AutoSize = True
        Me.Warning_CheckBox.Location = New System.Drawing.Point(326, 153)
        Me.Warning_CheckBox.Name = "Warning_CheckBox"
        Me.Warning_CheckBox.Size = New System.Drawing.Size(230, 17)
        Me.Warning_CheckBox.TabIndex = 13
        Me.Warning_CheckBox.Text = "Warning message before task is performed."
        Me.Warning_CheckBox.UseVisualStyleBackColor = True
        Me.Warning_CheckBox.Visible = False
        '
        'Task_Perform_Time_Label
        '
        Me.Task_Perform_Time_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Task_Perform_Time_Label.Location = New System.Drawing.Point(300, 227)
        Me.Task_Perform_Time_Label.Name = "Task_Perform_Time_Label"
        Me.Task_Perform_Time_Label.Size = New System.Drawing.Size(256, 17)
        Me.Task_Perform_Time_Label.TabIndex = 1
        Me.Task_Perform_Time_Label.Text = "System will Hibernate task at: 03:53 PM"
        Me.Task_Perform_Time_Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Task_Perform_Time_Label.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(517, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "mins"
        '
        'Mins_NumericUpDown
        '
        Me.Mins_NumericUpDown.Location = New System.Drawing.Point(435, 48)
        Me.Mins_NumericUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.Mins_NumericUpDown.Name = "Mins_NumericUpDown"
        Me.Mins_NumericUpDown.Size = New System.Drawing.Size(76, 20)
        Me.Mins_NumericUpDown.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(396, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "hours"
        '
        'Hours_NumericUpDown
        '
        Me.Hours_NumericUpDown.Location = New System.Drawing.Point(314, 48)
        Me.Hours_NumericUpDown.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.Hours_NumericUpDown.Name = "Hours_NumericUpDown"
        Me.Hours_NumericUpDown.Size = New System.Drawing.Size(76, 20)
        Me.Hours_NumericUpDown.TabIndex = 9
        '
        'Hibernate_Radio_Button
        '
        Me.Hibernate_Radio_Button.AutoSize = True
        Me.Hibernate_Radio_Button.Location = New System.Drawing.Point(15, 143)
        Me.Hibernate_Radio_Button.Name = "Hibernate_Radio_Button"
        Me.Hibernate_Radio_Button.Size = New System.Drawing.Size(71, 17)
        Me.Hibernate_Radio_Button.TabIndex = 8
        Me.Hibernate_Radio_Button.TabStop = True
        Me.Hibernate_Radio_Button.Text = "Hibernate"
        Me.Hibernate_Radio_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Power_Button
        '
        Me.Cancel_Power_Button.Location = New System.Drawing.Point(330, 189)
        Me.Cancel_Power_Button.Name = "Cancel_Power_Button"
        Me.Cancel_Power_Button.Size = New System.Drawing.Size(110, 35)
        Me.Cancel_Power_Button.TabIndex = 7
        Me.Cancel_Power_Button.Text = "Cancel"
        Me.Cancel_Power_Button.UseVisualStyleBackColor = True
        '
        'Start_Power_Button
        '
        Me.Start_Power_Button.Location = New System.Drawing.Point(446, 189)
        Me.Start_Power_Button.Name = "Start_Power_Button"
        Me.Start_Power_Button.Size = New System.Drawing.Size(110, 35)
        Me.Start_Power_Button.TabIndex = 6
        Me.Start_Power_Button.Text = "Start"
        Me.Start_Power_Button.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(290, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(266, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "When you would you like this to happen?"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "What would you like to do?"
        '
        'Sleep_Radio_Button
        '
        Me.Sleep_Radio_Button.AutoSize = True
        Me.Sleep_Radio_Button.Location = New System.Drawing.Point(15, 120)
        Me.Sleep_Radio_Button.Name = "Sleep_Radio_Button"
        Me.Sleep_Radio_Button.Size = New System.Drawing.Size(52, 17)
        Me.Sleep_Radio_Button.TabIndex = 3
        Me.Sleep_Radio_Button.TabStop = True
        Me.Sleep_Radio_Button.Text = "Sleep"
        Me.Sleep_Radio_Button.UseVisualStyleBackColor = True
        '
        'Signout_Radio_Button
        '
        Me.Signout_Radio_Button.AutoSize = True
        Me.Signout_Radio_Button.Location = New System.Drawing.Point(15, 97)
        Me.Signout_Radio_Button.Name = "Signout_Radio_Button"
        Me.Signout_Radio_Button.Size = New System.Drawing.Size(64, 17)
        Me.Signout_Radio_Button.TabIndex = 2
        Me.Signout_Radio_Button.TabStop = True
        Me.Signout_Radio_Button.Text = "Sign out"
        Me.Signout_Radio_Button.UseVisualStyleBackColor = True
        '
        'Restart_Radio_Button
        '
        Me.Restart_Radio_Button.AutoSize = True
        Me.Restart_Radio_Button.Location = New System.Drawing.Point(15, 74)
        Me.Restart_Radio_Button.Name = "Restart_Radio_Button"
        Me.Restart_Radio_Button.Size = New System.Drawing.Size(59, 17)
        Me.Restart_Radio_Button.TabIndex = 1
        Me.Restart_Radio_Button.TabStop = True
        Me.Restart_Radio_Button.Text = "Restart"
        Me.Restart_Radio_Button.UseVisualStyleBackColor = True
        '
        'Shutdown_Radio_Button
        '
        Me.Shutdown_Radio_Button.AutoSize = True
        Me.Shutdown_Radio_Button.Location = New System.Drawing.Point(15, 51)
        Me.Shutdown_Radio_Button.Name = "Shutdown_Radio_Button"
        Me.Shutdown_Radio_Button.Size = New System.Drawing.Size(73, 17)
        Me.Shutdown_Radio_Button.TabIndex = 0
        Me.Shutdown_Radio_Button.TabStop = True
        Me.Shutdown_Radio_Button.Text = "Shutdown"
        Me.Shutdown_Radio_Button.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Check_For_Updates_Label
        '
        Me.Check_For_Updates_Label.AutoSize = True
        Me.Check_For_Updates_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_For_Updates_Label.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Check_For_Updates_Label.Location = New System.Drawing.Point(13, 292)
        Me.Check_For_Updates_Label.Name = "Check_For_Updates_Label"
        Me.Check_For_Updates_Label.Size = New System.Drawing.Size(100, 15)
        Me.Check_For_Updates_Label.TabIndex = 1
        Me.Check_For_Updates_Label.Text = "No New Updates"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.System_Tray_ContextMenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "AceShutdown"
        Me.NotifyIcon1.Visible = True
        '
        'System_Tray_ContextMenu
        '
        Me.System_Tray_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.System_Tray_ContextMenu_Shutdown, Me.System_Tray_ContextMenu_Restart, Me.System_Tray_ContextMenu_Signout, Me.System_Tray_ContextMenu_Sleep, Me.System_Tray_ContextMenu_Hibernate})
        Me.System_Tray_ContextMenu.Name = "System_Tray_ContextMenu"
        Me.System_Tray_ContextMenu.Size = New System.Drawing.Size(129, 114)
        Me.System_Tray_ContextMenu.Text = "Menu"
        '
        'System_Tray_ContextMenu_Shutdown
        '
        Me.System_Tray_ContextMenu_Shutdown.Name = "System_Tray_ContextMenu_Shutdown"
        Me.System_Tray_ContextMenu_Shutdown.Size = New System.Drawing.Size(128, 22)
        Me.System_Tray_ContextMenu_Shutdown.Text = "Shutdown"
        '
        'System_Tray_ContextMenu_Restart
        '
        Me.System_Tray_ContextMenu_Restart.Name = "System_Tray_ContextMenu_Restart"
        Me.System_Tray_ContextMenu_Restart.Size = New System.Drawing.Size(128, 22)
        Me.System_Tray_ContextMenu_Restart.Text = "Restart"
        '
        'System_Tray_ContextMenu_Signout
        '
        Me.System_Tray_ContextMenu_Signout.Name = "System_Tray_ContextMenu_Signout"
        Me.System_Tray_ContextMenu_Signout.Size = New System.Drawing.Size(128, 22)
        Me.System_Tray_ContextMenu_Signout.Text = "Sign out"
        '
        'System_Tray_ContextMenu_Sleep
        '
        Me.System_Tray_ContextMenu_Sleep.Name = "System_Tray_ContextMenu_Sleep"
        Me.System_Tray_ContextMenu_Sleep.Size = New System.Drawing.Size(128, 22)
        Me.System_Tray_ContextMenu_Sleep.Text = "Sleep"
        '
        'System_Tray_ContextMenu_Hibernate
        '
        Me.System_Tray_ContextMenu_Hibernate.Name = "System_Tray_ContextMenu_Hibernate"
        Me.System_Tray_ContextMenu_Hibernate.Size = New System.Drawing.Size(128, 22)
        Me.System_Tray_ContextMenu_Hibernate.Text = "Hibernate"
        '
        'AS_Version_Label
        '
        Me.AS_Version_Label.AutoSize = True
        Me.AS_Version_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.AS_Version_Label.Location = New System.Drawing.Point(497, 294)
        Me.AS_Version_Label.Name = "AS_Version_Label"
        Me.AS_Version_Label.Size = New System.Drawing.Size(81, 13)
        Me.AS_Version_Label.TabIndex = 2
        Me.AS_Version_Label.Text = "Version: 1.0.1.0"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 313)
        Me.Controls.Add(Me.AS_Version_Label)
        Me.Controls.Add(Me.Check_For_Updates_Label)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "AceShutdown"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Mins_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hours_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.System_Tray_ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Cancel_Power_Button As Button
    Friend WithEvents Start_Power_Button As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Sleep_Radio_Button As RadioButton
    Friend WithEvents Signout_Radio_Button As RadioButton
    Friend WithEvents Restart_Radio_Button As RadioButton
    Friend WithEvents Shutdown_Radio_Button As RadioButton
    Friend WithEvents Task_Perform_Time_Label As Label
    Friend WithEvents Hibernate_Radio_Button As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Mins_NumericUpDown As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents Hours_NumericUpDown As NumericUpDown
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Warning_CheckBox As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Check_For_Updates_Label As Label
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents Minimize_System_Tray_Button As Button
    Friend WithEvents System_Tray_ContextMenu As ContextMenuStrip
    Friend WithEvents System_Tray_ContextMenu_Shutdown As ToolStripMenuItem
    Friend WithEvents System_Tray_ContextMenu_Restart As ToolStripMenuItem
    Friend WithEvents System_Tray_ContextMenu_Signout As ToolStripMenuItem
    Friend WithEvents System_Tray_ContextMenu_Sleep As ToolStripMenuItem
    Friend WithEvents System_Tray_ContextMenu_Hibernate As ToolStripMenuItem
    Friend WithEvents AS_Version_Label As Label
End Class
