' Stand-in for Windows' service control (System.ServiceProcess), which Mono does not have on
' Linux: there is no Windows service here, only its status. As on Windows, Stop returns at once
' and the service stops a moment later, and Start is refused until it has stopped.
Public Enum ServiceControllerStatus
    Stopped
    StopPending
    Running
End Enum

Public Class ServiceController
    Private ReadOnly Name As String
    Private Status As ServiceControllerStatus = ServiceControllerStatus.Running

    Public Sub New(name As String)
        Me.Name = name
    End Sub

    Public Sub [Stop]()
        Status = ServiceControllerStatus.StopPending
        Task.Delay(1000).ContinueWith(Sub(t)
                                          Status = ServiceControllerStatus.Stopped
                                          Console.WriteLine("service " & Name & " stopped")
                                      End Sub)
    End Sub

    Public Sub WaitForStatus(desired As ServiceControllerStatus)
        Do Until Status = desired
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Public Sub Start()
        If Status <> ServiceControllerStatus.Stopped Then Throw New InvalidOperationException("service " & Name & " is not stopped")
        Status = ServiceControllerStatus.Running
        Console.WriteLine("service " & Name & " started")
    End Sub
End Class
