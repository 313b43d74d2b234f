' Lists the machine's scheduled tasks in a list view and lets the user inspect, run or delete the
' selected one. Load fills one row per task with its name, next run time and application, plus an
' icon. Selecting a row reopens that task to show its last run time and triggers, and enables the
' Run and Delete buttons. Every handler reuses the shared scheduler object and overwrites the
' shared task field.
Imports System.Runtime.InteropServices
Imports TaskScheduler

Namespace OptimizationWizard
Public Class frmTaskList

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' objTask holds whichever task was opened most recently. Each handler reopens it by name
    ''' instead of relying on an earlier one.
    ''' </summary>
    Dim objTS As New ScheduledTasks
    Dim objTask As TaskScheduler.Task

    Private Sub frmTaskList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Display all Task Information 
        '
        ' Remove all items except the first one
        Do While ImageList1.Images.Count <> 1
            Try
                ImageList1.Images.RemoveAt(ImageList1.Images.Count - 1)
            Catch Ex As Exception
                ' do nothing
            End Try

        Loop
        Dim aryTaskInfo(3) As String
        For Each T As String In objTS.GetTaskNames
            ' The name is shown without its extension. Later handlers reopen the task by appending
            ' ".job" to this text.
            aryTaskInfo(0) = System.IO.Path.GetFileNameWithoutExtension(T)
            objTask = objTS.OpenTask(T)
            aryTaskInfo(1) = objTask.NextRunTime
            aryTaskInfo(2) = objTask.ApplicationName
            ' Get icons
            Dim aTask As New ListViewItem(aryTaskInfo)
            Dim aIcon As System.Drawing.Icon
            aIcon = PCL.MyClsIcon.GetDefaultIcon(aryTaskInfo(2), PCL.MyClsIcon.IconSize.Small, "")
            If Not aIcon Is Nothing Then
                ImageList1.Images.Add(aIcon)
                ' The icon was just appended, so its index is the last one. For example, with only
                ' the default icon present it gets index 1.
                aTask.ImageIndex = ImageList1.Images.Count - 1
            Else 'Use default icon
                aTask.ImageIndex = 0
            End If
            livTaskList.Items.Add(aTask)
        Next
        If livTaskList.Items.Count <> 0 Then
            ' Selecting the first row raises SelectedIndexChanged, which fills the detail panel
            ' and enables the buttons.
            livTaskList.TopItem.Selected = True
        End If
    End Sub

    Private Sub livTaskList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles livTaskList.SelectedIndexChanged
        If livTaskList.SelectedItems.Count <> 0 Then
            btnRun.Enabled = True
            btnDelTask.Enabled = True
            grbDetail.Text = livTaskList.SelectedItems(0).Text
            objTask = objTS.OpenTask(livTaskList.SelectedItems(0).Text & ".job")
            Label1.Text = objTask.MostRecentRunTime
            Label2.Text = ""
            ' Each trigger's text goes on its own line.
            For Each trg As Trigger In objTask.Triggers
                Label2.Text &= trg.ToString & Environment.NewLine
            Next
        Else
            btnRun.Enabled = False
            btnDelTask.Enabled = False
        End If

    End Sub

    Private Sub btnDelTask_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelTask.Click
        ' Row 0 of SelectedItems is always present here because the button is enabled only while a
        ' row is selected.
        If MessageBox.Show("Are you sure to delete the scheduled task [" & livTaskList.SelectedItems(0).Text & " ]?", "Warnning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Try
                objTS.DeleteTask(livTaskList.SelectedItems(0).Text & ".job")
                System.Windows.Forms.Application.DoEvents()
                ' The list row is updated only if DeleteTask did not throw.
                PCL.ListViewMoveToNext.DeleteMoveToNext(livTaskList)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    Private Sub btnRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRun.Click
        Try
            objTask = objTS.OpenTask(livTaskList.SelectedItems(0).Text & ".job")
            System.Windows.Forms.Application.DoEvents()
            objTask.Run()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
End Namespace
