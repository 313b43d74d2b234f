Namespace OptimizationWizard
Partial Class frmTaskList
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    '窗体重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Friend WithEvents CHName As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHApplication As System.Windows.Forms.ColumnHeader
    Friend WithEvents livTaskList As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents grbDetail As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDelTask As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents CHNextRunTime As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTaskList))
        Me.livTaskList = New System.Windows.Forms.ListView()
        Me.CHName = New System.Windows.Forms.ColumnHeader()
        Me.CHNextRunTime = New System.Windows.Forms.ColumnHeader()
        Me.CHApplication = New System.Windows.Forms.ColumnHeader()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grbDetail = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDelTask = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.grbDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'livTaskList
        '
        Me.livTaskList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHName, Me.CHNextRunTime, Me.CHApplication})
        Me.livTaskList.FullRowSelect = True
        Me.livTaskList.Location = New System.Drawing.Point(10, 10)
        Me.livTaskList.MultiSelect = False
        Me.livTaskList.Name = "livTaskList"
        Me.livTaskList.Size = New System.Drawing.Size(497, 156)
        Me.livTaskList.SmallImageList = Me.ImageList1
        Me.livTaskList.TabIndex = 0
        Me.livTaskList.View = System.Windows.Forms.View.Details
        '
        'CHName
        '
        Me.CHName.Text = "Task Name"
        Me.CHName.Width = 150
        '
        'CHNextRunTime
        '
        Me.CHNextRunTime.Text = "Next Run Time"
        Me.CHNextRunTime.Width = 120
        '
        'CHApplication
        '
        Me.CHApplication.Text = "Application"
        Me.CHApplication.Width = 210
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'grbDetail
        '
        Me.grbDetail.Controls.Add(Me.Label4)
        Me.grbDetail.Controls.Add(Me.Label3)
        Me.grbDetail.Controls.Add(Me.Label2)
        Me.grbDetail.Controls.Add(Me.Label1)
        Me.grbDetail.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grbDetail.Location = New System.Drawing.Point(10, 174)
        Me.grbDetail.Name = "grbDetail"
        Me.grbDetail.Size = New System.Drawing.Size(499, 97)
        Me.grbDetail.TabIndex = 1
        Me.grbDetail.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "MostRecentRunTime:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Scheduled Settings:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(122, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(365, 40)
        Me.Label2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(122, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(365, 18)
        Me.Label1.TabIndex = 0
        '
        'btnDelTask
        '
        Me.btnDelTask.Enabled = False
        Me.btnDelTask.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelTask.Location = New System.Drawing.Point(344, 279)
        Me.btnDelTask.Name = "btnDelTask"
        Me.btnDelTask.Size = New System.Drawing.Size(80, 22)
        Me.btnDelTask.TabIndex = 11
        Me.btnDelTask.Text = "Delete"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(428, 279)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(79, 22)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Cancel"
        '
        'btnRun
        '
        Me.btnRun.Enabled = False
        Me.btnRun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRun.Location = New System.Drawing.Point(261, 279)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(79, 22)
        Me.btnRun.TabIndex = 12
        Me.btnRun.Text = "Run"
        '
        'frmTaskList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(521, 308)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.btnDelTask)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grbDetail)
        Me.Controls.Add(Me.livTaskList)
        Me.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmTaskList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheduled Task List"
        Me.grbDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
