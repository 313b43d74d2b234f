Imports System.ServiceProcess

Namespace OptimizationWizard
Module modTaskScheduler

    ''' <summary>
    ''' Makes sure that the Task Scheduler service ("Schedule") runs, starting it when it is stopped.
    ''' False when it can't be started.
    ''' </summary>
    Public Function EnableTaskScheduler() As Boolean
        Try
            Using service As New ServiceController("Schedule")
                If service.Status = ServiceControllerStatus.Stopped Then service.Start()
                service.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
            End Using
            Return True
        Catch ex As NotImplementedException
            ' Mono outside Windows has no service manager, and the Task Scheduler stand-in keeps
            ' its tasks without a service.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
End Namespace
