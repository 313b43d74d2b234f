' One test for each job in shared/JOBS.md, through the program's forms. Run under Mono and Xvfb;
' the last line says "N passed, N failed". Each test starts with no tasks (WINDIR in a new folder),
' and the program's message boxes are answered from the queue answers (OK when it is empty).
Imports System.IO
Imports System.Reflection
Imports OptimizationWizard
Imports TaskScheduler

Module Tests
    ''' <summary>
    ''' Queue of answers for the program's message boxes, taken in order by AnswerDialogs; a test
    ''' enqueues an answer before the action that shows the box, and Main clears the queue before
    ''' each test so one test's leftover answers never reach the next.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' Text of every message box shown during the current test, in the order shown; Check adds them
    ''' to its failure message.
    ''' </summary>
    Private ReadOnly messages As New List(Of String)
    ''' <summary>
    ''' Called for a modal form that is not a message box; only TestViewTasks sets it, and Main does
    ''' not reset it between tests.
    ''' </summary>
    Private onDialog As Action(Of Form)

    ''' <summary>
    ''' Runs every public method whose name starts with "Test" in the order reflection returns them,
    ''' and returns 0 when all pass, otherwise 1, for use as the exit code.
    ''' </summary>
    Function Main() As Integer
        Dim passed, failed As Integer
        ' The timer ticks through the message loop, which keeps running inside a modal dialog's
        ' own loop, so AnswerDialogs can close a box that blocks the test's call.
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, AddressOf AnswerDialogs
        timer.Start()
        For Each test As MethodInfo In GetType(Tests).GetMethods().Where(Function(m) m.Name.StartsWith("Test"))
            ' A fresh random folder as WINDIR gives every new ScheduledTasks an empty Tasks
            ' folder, because it reads WINDIR each time it is constructed.
            Dim windir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
            Environment.SetEnvironmentVariable("WINDIR", windir)
            answers.Clear()
            messages.Clear()
            Try
                test.Invoke(Nothing, Nothing)
                passed += 1
                Console.WriteLine("ok   " & test.Name)
            Catch ex As TargetInvocationException
                failed += 1
                Console.WriteLine("FAIL " & test.Name & ": " & ex.InnerException.Message)
            End Try
            ' ToList copies the open forms first, because disposing them changes
            ' Application.OpenForms during the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
            Directory.Delete(windir, True)
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0, 0, 1)
    End Function

    ''' <summary>Answers each modal window that waits: a message box from answers, any other by onDialog.</summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        ' Copied with ToList, because setting DialogResult closes the form and changes
        ' Application.OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Skips forms shown with Show, hidden forms, and forms already given a result, so each
            ' dialog is answered only once.
            If Not f.Modal OrElse Not f.Visible OrElse f.DialogResult <> DialogResult.None Then Continue For
            ' A form is treated as a message box when its type has a non-public instance field
            ' named msgbox_text; its text is read from that field.
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If text Is Nothing Then
                onDialog(f)
            Else
                messages.Add(CStr(text.GetValue(f)))
                ' Setting DialogResult ends the modal loop, so the program's call returns that
                ' answer.
                f.DialogResult = If(answers.Count = 0, DialogResult.OK, answers.Dequeue())
            End If
        Next
    End Sub

    ''' <summary>
    ''' Searches all nested controls by name; with no match, indexing (0) throws, and a control of
    ''' another type makes CType throw, so both fail the test.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub Check(ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception(what & " (messages: " & String.Join(" | ", messages) & ")")
    End Sub

    Private Function MainWindow() As frmTaskScheduler
        Dim form As New frmTaskScheduler
        form.Show()
        ' 09:30 today, so every schedule made through this window reads "At 09:30".
        Find(Of DateTimePicker)(form, "DateTimePicker1").Value = Date.Today.AddHours(9).AddMinutes(30)
        Return form
    End Function

    ''' <summary>Creates a task as the user does: the name, then Create Scheduled Task.</summary>
    Private Sub Create(ByVal form As frmTaskScheduler, ByVal name As String)
        Find(Of TextBox)(form, "txtTaskName").Text = name
        Find(Of Button)(form, "btnCreateTask").PerformClick()
    End Sub

    Private Function Schedule(ByVal name As String) As String
        ' A name already ending in ".job" gets no second suffix; Single throws unless the task has
        ' exactly one trigger.
        Return New ScheduledTasks().OpenTask(name & ".job").Triggers.Single().ToString()
    End Function

    Private Function TaskList() As frmTaskList
        ' Shown modeless, so the test can click its buttons itself; in TestViewTasks the main
        ' window opens the list as a dialog instead.
        Dim list As New frmTaskList
        list.Show()
        Return list
    End Function

    Public Sub TestStart()
        Dim form As frmTaskScheduler = MainWindow()
        Dim weekDays As CheckedListBox = Find(Of CheckedListBox)(form, "clbWeekDay")
        Dim monthDays As CheckedListBox = Find(Of CheckedListBox)(form, "clbMonthDay")
        Check(Find(Of TextBox)(form, "txtTaskName").Text = "Optimization Wizard", "task name")
        Check(Find(Of RadioButton)(form, "radWeek").Checked, "Weekly chosen")
        Check(weekDays.CheckedItems.Cast(Of String).SequenceEqual({"Monday"}), "Monday ticked")
        Check(monthDays.CheckedItems.Cast(Of String).SequenceEqual({"1"}), "day 1 ticked")
        Check(weekDays.Enabled AndAlso Not monthDays.Enabled, "weekly controls enabled")
        Find(Of RadioButton)(form, "radMonth").Checked = True
        Check(monthDays.Enabled AndAlso Not weekDays.Enabled AndAlso Not Find(Of NumericUpDown)(form, "nudWeek").Enabled, "monthly controls enabled")
    End Sub

    Public Sub TestCreateWeeklyTask()
        Dim form As frmTaskScheduler = MainWindow()
        Dim weekDays As CheckedListBox = Find(Of CheckedListBox)(form, "clbWeekDay")
        ' The week-day list starts with Monday at index 0, so indices 1 to 6 plus the default
        ' Monday tick all seven days; the expected text starts with Sunday because the flags enum
        ' lists its days from Sunday.
        For Each day As Integer In {1, 2, 3, 4, 5, 6}
            weekDays.SetItemChecked(day, True)
        Next
        Find(Of NumericUpDown)(form, "nudWeek").Value = 2
        Create(form, "Weekly")
        Check(messages.SequenceEqual({"The scheduled task created successfully!"}), "created")
        Dim task As TaskScheduler.Task = New ScheduledTasks().OpenTask("Weekly.job")
        Check(task.ApplicationName = Application.StartupPath & "\OptimizationWizard.exe", "application")
        ' Bit 13, the value 8192.
        Check(task.Flags = 1 << 13, "flags")
        ' SetAccountInformation keeps only the account name, in a serialized field, so it can be
        ' found within the job file's text.
        Check(File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("WINDIR"), "Tasks", "Weekly.job")).Contains(Environment.MachineName & "\" & Environment.UserName), "account")
        Check(Schedule("Weekly") = "At 09:30 every Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday of every 2 weeks", Schedule("Weekly"))
    End Sub

    Public Sub TestCreateMonthlyTask()
        Dim form As frmTaskScheduler = MainWindow()
        Dim monthDays As CheckedListBox = Find(Of CheckedListBox)(form, "clbMonthDay")
        Find(Of RadioButton)(form, "radMonth").Checked = True
        ' Day 15 (index 14) is ticked before day 1, yet the schedule lists "1, 15": the days
        ' follow the list's order, not the order of the clicks.
        monthDays.SetItemChecked(0, False)
        monthDays.SetItemChecked(14, True)
        monthDays.SetItemChecked(0, True)
        Create(form, "Monthly")
        Check(Schedule("Monthly") = "At 09:30 on day 1, 15 of every month", Schedule("Monthly"))
    End Sub

    ''' <summary>
    ''' Each Create fails on one check in turn: no name, no week day, no month day, and then no
    ''' application file.
    ''' </summary>
    Public Sub TestRefusedInput()
        Dim form As frmTaskScheduler = MainWindow()
        Create(form, "")
        Find(Of CheckedListBox)(form, "clbWeekDay").SetItemChecked(0, False)
        Create(form, "No days")
        Find(Of RadioButton)(form, "radMonth").Checked = True
        Find(Of CheckedListBox)(form, "clbMonthDay").SetItemChecked(0, False)
        Create(form, "No days")
        Find(Of CheckedListBox)(form, "clbMonthDay").SetItemChecked(0, True)
        Dim exe As String = Path.Combine(Application.StartupPath, "OptimizationWizard.exe")
        File.Move(exe, exe & ".away")
        ' Finally puts the application file back even when Create throws, so later tests still
        ' find it.
        Try
            Create(form, "No exe")
        Finally
            File.Move(exe & ".away", exe)
        End Try
        Check(messages.SequenceEqual({"Type a task name please!", "Select the day(s) of the week!", "Select the day(s) of the month!", "The Optimization Wizard application missing!"}), "messages")
        Check(New ScheduledTasks().GetTaskNames().Length = 0, "no task saved")
    End Sub

    Public Sub TestReplaceTask()
        Dim form As frmTaskScheduler = MainWindow()
        Create(form, "Twice")
        ' Index 4 is Friday, so the second Create differs from the saved Monday-only schedule.
        Find(Of CheckedListBox)(form, "clbWeekDay").SetItemChecked(4, True)
        answers.Enqueue(DialogResult.No)
        Create(form, "Twice")
        Check(Schedule("Twice") = "At 09:30 every Monday of every 1 weeks", "No keeps the old task")
        answers.Enqueue(DialogResult.Yes)
        Create(form, "Twice")
        Check(Schedule("Twice") = "At 09:30 every Monday, Friday of every 1 weeks", "Yes replaces it")
        Check(messages.Where(Function(m) m.StartsWith("A task with the name you specified already exists")).Count() = 2, "asked twice")
        answers.Enqueue(DialogResult.Yes)
        ' CreateTask refuses the ":" in the name with an ArgumentException, whose message the test
        ' expects to see in a message box, with the cursor back to Default.
        Create(form, "Disk: C")
        Check(messages.Last() = "The task name Disk: C is not valid." AndAlso form.Cursor = Cursors.Default, "a name that can't be used")
    End Sub

    Public Sub TestViewTasks()
        Dim form As frmTaskScheduler = MainWindow()
        Create(form, "Beta")
        Find(Of RadioButton)(form, "radMonth").Checked = True
        Create(form, "Alpha")
        ' Gamma is saved directly with an application path that does not exist, to check the icon
        ' given to a task whose program is missing.
        Dim missing As TaskScheduler.Task = New ScheduledTasks().CreateTask("Gamma")
        missing.ApplicationName = "/no/such/program.exe"
        missing.Save()
        Dim list As frmTaskList = Nothing
        ' The list opens as a dialog; this handler keeps the form and clicks Close, so the
        ' PerformClick below returns and the list's controls can then be read.
        onDialog = Sub(f)
                       list = CType(f, frmTaskList)
                       Find(Of Button)(f, "btnClose").PerformClick()
                   End Sub
        Find(Of Button)(form, "btnViewTask").PerformClick()
        Dim rows As ListView = Find(Of ListView)(list, "livTaskList")
        ' GetTaskNames sorts by file name, so the rows read Alpha, Beta, Gamma although Beta was
        ' created first.
        Check(rows.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).SequenceEqual({"Alpha", "Beta", "Gamma"}), "names")
        Dim alpha As TaskScheduler.Task = New ScheduledTasks().OpenTask("Alpha.job")
        Check(rows.Items(0).SubItems(1).Text = CStr(alpha.NextRunTime) AndAlso alpha.NextRunTime > Now, "next run time")
        Check(rows.Items(0).SubItems(2).Text = alpha.ApplicationName, "application")
        Check(rows.Items(0).ImageIndex > 0 AndAlso rows.Items(2).ImageIndex = 0, "icons")
        Check(rows.SelectedIndices.Cast(Of Integer).SequenceEqual({0}), "first task selected")
        Check(Find(Of GroupBox)(list, "grbDetail").Text = "Alpha", "details of the first task")
        ' Alpha is the monthly task with the default day 1; the label's text ends with a line
        ' break.
        Check(Find(Of Label)(list, "Label2").Text = "At 09:30 on day 1 of every month" & Environment.NewLine, "schedule line")
        Check(Find(Of Button)(list, "btnRun").Enabled AndAlso Find(Of Button)(list, "btnDelTask").Enabled, "Run and Delete enabled")
        Check(Not list.Visible, "Cancel closes the list")
    End Sub

    Public Sub TestRunTask()
        Create(MainWindow(), "Now")
        Dim before As Integer() = Process.GetProcesses().Select(Function(p) p.Id).ToArray()
        Dim started As DateTime = DateTime.Now
        Find(Of Button)(TaskList(), "btnRun").PerformClick()
        ' Processes that are new since the click and whose /proc command line names the
        ' application; they are killed so they do not outlive the test.
        Dim runs As Process() = Process.GetProcesses().Where(Function(p) Not before.Contains(p.Id) AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains("OptimizationWizard.exe")).ToArray()
        For Each p As Process In runs
            p.Kill()
        Next
        Check(runs.Length = 1, "the application started")
        ' Task.Run saves MostRecentRunTime into the job file; the check allows one second of slack
        ' before the click.
        Check(New ScheduledTasks().OpenTask("Now.job").MostRecentRunTime >= started.AddSeconds(-1), "last run time")
    End Sub

    Public Sub TestDeleteTask()
        Dim form As frmTaskScheduler = MainWindow()
        For Each name As String In {"A", "B", "C"}
            Create(form, name)
        Next
        Dim list As frmTaskList = TaskList()
        Dim rows As ListView = Find(Of ListView)(list, "livTaskList")
        Dim delete As Button = Find(Of Button)(list, "btnDelTask")
        ' Row 1 is B; the first delete is answered No, so the list and the job files must stay as
        ' they were.
        rows.Items(1).Selected = True
        answers.Enqueue(DialogResult.No)
        delete.PerformClick()
        Check(rows.Items.Count = 3 AndAlso New ScheduledTasks().GetTaskNames().Length = 3, "No keeps the task")
        answers.Enqueue(DialogResult.Yes)
        delete.PerformClick()
        Check(New ScheduledTasks().GetTaskNames().SequenceEqual({"A.job", "C.job"}), "B deleted")
        ' After B is deleted, C takes its index and is selected.
        Check(rows.Items.Count = 2 AndAlso rows.SelectedItems(0).Text = "C", "the next row selected")
        answers.Enqueue(DialogResult.Yes)
        delete.PerformClick()
        ' C was the last row, so the new last row, A, is selected.
        Check(rows.SelectedItems(0).Text = "A", "the new last row selected")
        answers.Enqueue(DialogResult.Yes)
        delete.PerformClick()
        ' Deleting the only row empties the list and leaves nothing selected, so Run and Delete
        ' are disabled.
        Check(rows.Items.Count = 0 AndAlso Not delete.Enabled AndAlso Not Find(Of Button)(list, "btnRun").Enabled, "empty list: Run and Delete disabled")
    End Sub
End Module
