' Stand-in for Windows' service control (System.ServiceProcess), which Mono does not have on
' Linux: there is no Windows service here, so Stop and Start only say what they did.
Public Class ServiceController
    Private ReadOnly Name As String

    Public Sub New(name As String)
        Me.Name = name
    End Sub

    Public Sub [Stop]()
        Console.WriteLine("service " & Name & " stopped")
    End Sub

    Public Sub Start()
        Console.WriteLine("service " & Name & " started")
    End Sub
End Class
