' Stand-in for the Windows service manager: System.ServiceProcess.ServiceController, which Mono
' does not implement on Linux, with only the members that Form1 calls. The installed services are
' "Service Name=Running" or "Service Name=Stopped" lines in the text file named by the environment
' variable SERVICES_FILE (default services.txt in the working directory).
Namespace System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        Running = 4
    End Enum

    Public Class ServiceController
        Private ReadOnly name As String

        Public Sub New(ByVal name As String)
            Me.name = name
        End Sub

        Private Shared ReadOnly Property ServicesFile As String
            Get
                Return If(Environment.GetEnvironmentVariable("SERVICES_FILE"), "services.txt")
            End Get
        End Property

        ''' <summary>The listed services and their states, in file order.</summary>
        Private Shared Function Installed() As Dictionary(Of String, String)
            Dim services As New Dictionary(Of String, String)
            If File.Exists(ServicesFile) Then
                For Each line As String In File.ReadAllLines(ServicesFile)
                    Dim pair As String() = line.Split("="c)
                    If pair.Length = 2 Then services(pair(0).Trim()) = pair(1).Trim()
                Next
            End If
            Return services
        End Function

        Private Function State(ByVal services As Dictionary(Of String, String)) As String
            If Not services.ContainsKey(name) Then
                Throw New InvalidOperationException("Service " & name & " was not found on computer '.'.")
            End If
            Return services(name)
        End Function

        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return [Enum].Parse(GetType(ServiceControllerStatus), State(Installed()))
            End Get
        End Property

        Public Sub Start()
            Dim services As Dictionary(Of String, String) = Installed()
            State(services)
            services(name) = ServiceControllerStatus.Running.ToString()
            File.WriteAllLines(ServicesFile, services.Select(Function(s) s.Key & "=" & s.Value))
        End Sub

        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus, ByVal timeout As TimeSpan)
            Dim deadline As Date = Now.Add(timeout)
            Do Until Status = desiredStatus
                If Now > deadline Then Throw New TimeoutException("Time out has expired and the operation has not been completed.")
                Thread.Sleep(250)
            Loop
        End Sub
    End Class

End Namespace
