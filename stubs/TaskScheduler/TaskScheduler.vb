' Stand-in for the Task Scheduler class library and the Windows Task Scheduler service that it drives.
' Tasks are kept as ".job" files in %WINDIR%\Tasks, as the service keeps them; this stand-in does not
' fire them at their times (the service's part): Task.Run starts the application at once.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace TaskScheduler

Public Class ScheduledTasks
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Environment.GetEnvironmentVariable("WINDIR"), "Tasks")

    Public Sub New()
        Directory.CreateDirectory(folder)
    End Sub

    Private Function JobFile(ByVal name As String) As String
        If Not name.EndsWith(".job") Then name &= ".job"
        Return Path.Combine(folder, name)
    End Function

    Public Function GetTaskNames() As String()
        Return Directory.GetFiles(folder, "*.job").Select(Function(f) Path.GetFileName(f)).OrderBy(Function(n) n).ToArray()
    End Function

    Public Function OpenTask(ByVal name As String) As Task
        Dim jobPath As String = JobFile(name)
        Using stream As FileStream = File.OpenRead(jobPath)
            Dim t As Task = CType(New BinaryFormatter().Deserialize(stream), Task)
            t.file = jobPath
            Return t
        End Using
    End Function

    ''' <summary>A new task, saved only by Task.Save; the name must be a Windows file name not in use.</summary>
    Public Function CreateTask(ByVal name As String) As Task
        If name.IndexOfAny("\/:*?""<>|".ToCharArray()) >= 0 Then Throw New ArgumentException("The task name " & name & " is not valid.")
        Dim jobPath As String = JobFile(name)
        If File.Exists(jobPath) Then Throw New ArgumentException("The task " & name & " already exists.")
        Return New Task With {.file = jobPath}
    End Function

    Public Sub DeleteTask(ByVal name As String)
        File.Delete(JobFile(name))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

<Serializable()>
Public Class Task
    <NonSerialized()> Friend file As String
    Private account As String

    Public Property ApplicationName As String
    Public Property Flags As Integer
    Public ReadOnly Property Triggers As New List(Of Trigger)
    Public ReadOnly Property MostRecentRunTime As DateTime

    ''' <summary>The first time after now at which one of the triggers fires.</summary>
    Public ReadOnly Property NextRunTime As DateTime
        Get
            Dim now As DateTime = DateTime.Now
            Return Triggers.Select(Function(t) t.NextRunAfter(now)).DefaultIfEmpty().Min()
        End Get
    End Property

    Public Sub SetAccountInformation(ByVal accountName As String, ByVal password As String)
        account = accountName
    End Sub

    Public Sub Save()
        Using stream As FileStream = IO.File.Create(file)
            Call New BinaryFormatter().Serialize(stream, Me)
        End Using
    End Sub

    Public Sub Close()
    End Sub

    Public Sub Run()
        ' The service runs a Windows path; on another system its "\" stands for the local separator.
        Process.Start(ApplicationName.Replace("\"c, Path.DirectorySeparatorChar))
        _MostRecentRunTime = DateTime.Now
        Save()
    End Sub
End Class

<Serializable()>
Public MustInherit Class Trigger
    Protected ReadOnly hour, minutes As Integer
    Protected ReadOnly beginDate As Date = Date.Today

    Protected Sub New(ByVal hour As Integer, ByVal minutes As Integer)
        Me.hour = hour
        Me.minutes = minutes
    End Sub

    ''' <summary>Whether the trigger fires on that day, at its hour and minutes.</summary>
    Protected MustOverride Function FiresOn(ByVal day As Date) As Boolean

    Friend Function NextRunAfter(ByVal time As DateTime) As DateTime
        ' A year and a week reach the next firing of every schedule, 52 weeks apart at the most.
        For day As Integer = 0 To 372
            Dim run As DateTime = time.Date.AddDays(day).AddHours(hour).AddMinutes(minutes)
            If run > time AndAlso FiresOn(run.Date) Then Return run
        Next
        Return DateTime.MinValue
    End Function

    Protected Function At() As String
        Return String.Format("At {0:00}:{1:00}", hour, minutes)
    End Function
End Class

<Serializable()>
Public Class WeeklyTrigger
    Inherits Trigger
    Private ReadOnly days As DaysOfTheWeek
    Private ReadOnly weeksInterval As Integer

    Public Sub New(ByVal hour As Integer, ByVal minutes As Integer, ByVal daysOfTheWeek As DaysOfTheWeek, ByVal weeksInterval As Integer)
        MyBase.New(hour, minutes)
        days = daysOfTheWeek
        Me.weeksInterval = weeksInterval
    End Sub

    ''' <summary>Its days, in every weeksInterval-th week (weeks start on Sunday) from the week it began.</summary>
    Protected Overrides Function FiresOn(ByVal day As Date) As Boolean
        Dim weeks As Integer = (day.AddDays(-day.DayOfWeek) - beginDate.AddDays(-beginDate.DayOfWeek)).Days \ 7
        Return (days And CType(1 << day.DayOfWeek, DaysOfTheWeek)) <> 0 AndAlso weeks Mod weeksInterval = 0
    End Function

    Public Overrides Function ToString() As String
        Return At() & " every " & days.ToString() & " of every " & weeksInterval & " weeks"
    End Function
End Class

<Serializable()>
Public Class MonthlyTrigger
    Inherits Trigger
    Private ReadOnly daysOfMonth() As Integer

    Public Sub New(ByVal hour As Integer, ByVal minutes As Integer, ByVal daysOfMonth() As Integer)
        MyBase.New(hour, minutes)
        Me.daysOfMonth = daysOfMonth
    End Sub

    Protected Overrides Function FiresOn(ByVal day As Date) As Boolean
        Return daysOfMonth.Contains(day.Day)
    End Function

    Public Overrides Function ToString() As String
        Return At() & " on day " & String.Join(", ", daysOfMonth) & " of every month"
    End Function
End Class

''' <summary>The days of the week, by the bit of each day's DayOfWeek number.</summary>
<Flags()>
Public Enum DaysOfTheWeek
    Sunday = 1
    Monday = 2
    Tuesday = 4
    Wednesday = 8
    Thursday = 16
    Friday = 32
    Saturday = 64
End Enum

End Namespace
