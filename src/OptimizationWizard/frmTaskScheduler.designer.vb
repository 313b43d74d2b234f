Namespace OptimizationWizard
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaskScheduler
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnViewTask As System.Windows.Forms.Button
    Friend WithEvents btnCreateTask As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents clbMonthDay As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudWeek As System.Windows.Forms.NumericUpDown
    Friend WithEvents clbWeekDay As System.Windows.Forms.CheckedListBox
    Friend WithEvents radMonth As System.Windows.Forms.RadioButton
    Friend WithEvents radWeek As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTaskName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTip As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTaskScheduler))
        Me.btnViewTask = New System.Windows.Forms.Button
        Me.btnCreateTask = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.clbMonthDay = New System.Windows.Forms.CheckedListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudWeek = New System.Windows.Forms.NumericUpDown
        Me.clbWeekDay = New System.Windows.Forms.CheckedListBox
        Me.radMonth = New System.Windows.Forms.RadioButton
        Me.radWeek = New System.Windows.Forms.RadioButton
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTaskName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTip = New System.Windows.Forms.Label
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnViewTask
        '
        Me.btnViewTask.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnViewTask.Location = New System.Drawing.Point(238, 290)
        Me.btnViewTask.Name = "btnViewTask"
        Me.btnViewTask.Size = New System.Drawing.Size(124, 23)
        Me.btnViewTask.TabIndex = 19
        Me.btnViewTask.Text = "View Scheduled Tasks"
        '
        'btnCreateTask
        '
        Me.btnCreateTask.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCreateTask.Location = New System.Drawing.Point(368, 290)
        Me.btnCreateTask.Name = "btnCreateTask"
        Me.btnCreateTask.Size = New System.Drawing.Size(124, 23)
        Me.btnCreateTask.TabIndex = 18
        Me.btnCreateTask.Text = "Create Scheduled Task"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.clbMonthDay)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nudWeek)
        Me.GroupBox1.Controls.Add(Me.clbWeekDay)
        Me.GroupBox1.Controls.Add(Me.radMonth)
        Me.GroupBox1.Controls.Add(Me.radWeek)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(10, 78)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(486, 206)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Perform this task"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(224, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(184, 17)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Select the day(s) of the week below"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(120, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Select the day(s) of the month below"
        '
        'clbMonthDay
        '
        Me.clbMonthDay.CheckOnClick = True
        Me.clbMonthDay.ColumnWidth = 40
        Me.clbMonthDay.Enabled = False
        Me.clbMonthDay.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.clbMonthDay.Location = New System.Drawing.Point(118, 128)
        Me.clbMonthDay.MultiColumn = True
        Me.clbMonthDay.Name = "clbMonthDay"
        Me.clbMonthDay.Size = New System.Drawing.Size(354, 68)
        Me.clbMonthDay.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(170, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Weeks"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(92, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Every"
        '
        'nudWeek
        '
        Me.nudWeek.Location = New System.Drawing.Point(126, 22)
        Me.nudWeek.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.nudWeek.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWeek.Name = "nudWeek"
        Me.nudWeek.Size = New System.Drawing.Size(41, 21)
        Me.nudWeek.TabIndex = 3
        Me.nudWeek.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudWeek.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'clbWeekDay
        '
        Me.clbWeekDay.CheckOnClick = True
        Me.clbWeekDay.ColumnWidth = 80
        Me.clbWeekDay.Items.AddRange(New Object() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.clbWeekDay.Location = New System.Drawing.Point(222, 44)
        Me.clbWeekDay.MultiColumn = True
        Me.clbWeekDay.Name = "clbWeekDay"
        Me.clbWeekDay.Size = New System.Drawing.Size(250, 52)
        Me.clbWeekDay.TabIndex = 2
        '
        'radMonth
        '
        Me.radMonth.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radMonth.Location = New System.Drawing.Point(14, 106)
        Me.radMonth.Name = "radMonth"
        Me.radMonth.Size = New System.Drawing.Size(64, 18)
        Me.radMonth.TabIndex = 1
        Me.radMonth.Text = "Monthly"
        '
        'radWeek
        '
        Me.radWeek.Checked = True
        Me.radWeek.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radWeek.Location = New System.Drawing.Point(14, 22)
        Me.radWeek.Name = "radWeek"
        Me.radWeek.Size = New System.Drawing.Size(58, 18)
        Me.radWeek.TabIndex = 0
        Me.radWeek.TabStop = True
        Me.radWeek.Text = "Weekly"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(320, 50)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(58, 21)
        Me.DateTimePicker1.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(258, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Start time:"
        '
        'txtTaskName
        '
        Me.txtTaskName.Location = New System.Drawing.Point(82, 50)
        Me.txtTaskName.Name = "txtTaskName"
        Me.txtTaskName.Size = New System.Drawing.Size(124, 21)
        Me.txtTaskName.TabIndex = 12
        Me.txtTaskName.Text = "Optimization Wizard"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Task name:"
        '
        'lblTip
        '
        Me.lblTip.BackColor = System.Drawing.Color.Transparent
        Me.lblTip.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblTip.Image = CType(resources.GetObject("lblTip.Image"), System.Drawing.Image)
        Me.lblTip.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTip.Location = New System.Drawing.Point(10, 4)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(434, 34)
        Me.lblTip.TabIndex = 10
        Me.lblTip.Text = "Helps you schedule a task for Windows to perform Optimization Wizard"
        Me.lblTip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelEx1
        '
        Me.PanelEx1.AntiAlias = True
        Me.PanelEx1.Controls.Add(Me.lblTip)
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(506, 42)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 20
        '
        'frmTaskScheduler
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(506, 318)
        Me.Controls.Add(Me.PanelEx1)
        Me.Controls.Add(Me.btnViewTask)
        Me.Controls.Add(Me.btnCreateTask)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTaskName)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmTaskScheduler"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheduled Optimization Wizard Task"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.nudWeek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
