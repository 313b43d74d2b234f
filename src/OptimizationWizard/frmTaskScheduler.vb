' Lets the user schedule the OptimizationWizard executable, found in the application's startup
' folder, to run weekly or monthly through the TaskScheduler library. Clicking create first runs
' isOK, which checks the service, the inputs and the executable. It then creates a named task,
' offering to replace one if creation fails. It sets the task's program, flags and account, adds
' one trigger built from the checked list items and the picker's hour and minute, and saves the
' task. The radio buttons decide both which list is validated and which trigger is built.
Namespace OptimizationWizard
Public Class frmTaskScheduler

    Private Sub frmTaskScheduler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Checking the first item of each list means the day check in isOK passes until the user
        ' clears every box.
        clbWeekDay.SetItemChecked(0, True)
        clbMonthDay.SetItemChecked(0, True)
    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure shows its message and returns False, so the
    ''' service is started before any input is looked at. Only the list for the selected schedule
    ''' type is checked.
    ''' </summary>
    Private Function isOK() As Boolean
        If EnableTaskScheduler() = False Then
            MessageBox.Show("Unable to start Task Scheduler service!", "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
            Return False
        End If

        If txtTaskName.Text = "" Then
            MessageBox.Show("Type a task name please!", "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
            txtTaskName.Focus()
            Return False
        End If

        If radWeek.Checked Then
            If clbWeekDay.CheckedItems.Count = 0 Then
                MessageBox.Show("Select the day(s) of the week!", "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
                Return False
            End If
        End If
        If radMonth.Checked Then
            If clbMonthDay.CheckedItems.Count = 0 Then
                MessageBox.Show("Select the day(s) of the month!", "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
                Return False
            End If
        End If

        ' The task is pointed at this same path, so it must exist now.
        If System.IO.File.Exists(Application.StartupPath & "\OptimizationWizard.exe") = False Then
            MessageBox.Show("The Optimization Wizard application missing!", "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
            Return False
        End If
        Return True
    End Function

    Private Sub btnCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTask.Click
        ' Every exit path below sets the cursor back to Default.
        Me.Cursor = Cursors.WaitCursor
        If isOK() = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim schedTask As TaskScheduler.Task
        Dim scheduledTasks As New TaskScheduler.ScheduledTasks
        Try
            ' Any exception from CreateTask is treated as a name clash and offered as a replace.
            schedTask = scheduledTasks.CreateTask(txtTaskName.Text)
        Catch ex As Exception
            If MessageBox.Show("A task with the name you specified already exists, would you like to replace it?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    scheduledTasks.DeleteTask(txtTaskName.Text)
                    ' Pending window messages are processed between deleting the old task and
                    ' creating the new one under the same name.
                    Application.DoEvents()
                    schedTask = scheduledTasks.CreateTask(txtTaskName.Text)
                Catch exRetry As Exception
                    ' The name was not in use after all, or can't be used: tell the user why.
                    MessageBox.Show(exRetry.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
                    scheduledTasks.Dispose()
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try
            Else
                scheduledTasks.Dispose()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End Try
        Try
            With schedTask
                .ApplicationName = Application.StartupPath & "\OptimizationWizard.exe"
                .Flags = 1 << 13
                .SetAccountInformation(Environment.MachineName & "\" & Environment.UserName, Nothing)
                If radWeek.Checked Then
                    Dim daysOfWeek As TaskScheduler.DaysOfTheWeek
                    ' The checked day flags are combined with Or, so Monday and Friday checked
                    ' give Monday Or Friday in one weekly trigger.
                    For i As Byte = 0 To clbWeekDay.CheckedItems.Count - 1
                        daysOfWeek = daysOfWeek Or getDayOfTheWeeks(clbWeekDay.CheckedItems(i))
                    Next
                    .Triggers.Add(New TaskScheduler.WeeklyTrigger(DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, daysOfWeek, nudWeek.Value))
                Else
                    ' The array grows by one slot for each checked day, so checking 1 and 15 gives
                    ' {1, 15}.
                    Dim _monthDays() As Integer = Nothing
                    For i As Byte = 0 To clbMonthDay.CheckedItems.Count - 1
                        ReDim Preserve _monthDays(i)
                        _monthDays(i) = clbMonthDay.CheckedItems(i)
                    Next
                    .Triggers.Add(New TaskScheduler.MonthlyTrigger(DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, _monthDays))
                End If
                ' The task is saved before it is closed and the collection is disposed, so the
                ' success message only appears after a save that did not throw.
                .Save()
                .Close()
                scheduledTasks.Dispose()
                MessageBox.Show("The scheduled task created successfully!", "Finish", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.error)
            schedTask.Close()
            scheduledTasks.DeleteTask(txtTaskName.Text)
            scheduledTasks.Dispose()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnViewTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTask.Click
        Dim frm As New frmTaskList
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Maps a list item's text to its day flag. Text matching no case returns the enum's zero
    ''' value, which adds nothing when combined with Or.
    ''' </summary>
    Private Function getDayOfTheWeeks(ByVal WeekDay As String) As TaskScheduler.DaysOfTheWeek
        Select Case WeekDay
            Case "Monday"
                Return TaskScheduler.DaysOfTheWeek.Monday
            Case "Tuesday"
                Return TaskScheduler.DaysOfTheWeek.Tuesday
            Case "Wednesday"
                Return TaskScheduler.DaysOfTheWeek.Wednesday
            Case "Thursday"
                Return TaskScheduler.DaysOfTheWeek.Thursday
            Case "Friday"
                Return TaskScheduler.DaysOfTheWeek.Friday
            Case "Saturday"
                Return TaskScheduler.DaysOfTheWeek.Saturday
            Case "Sunday"
                Return TaskScheduler.DaysOfTheWeek.Sunday
        End Select
    End Function

    ''' <summary>
    ''' One handler serves both radio buttons and enables only the controls that belong to the
    ''' selected schedule type.
    ''' </summary>
    Private Sub radWeek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMonth.CheckedChanged, radWeek.CheckedChanged
        nudWeek.Enabled = radWeek.Checked
        clbWeekDay.Enabled = radWeek.Checked
        clbMonthDay.Enabled = radMonth.Checked
    End Sub

End Class
End Namespace
