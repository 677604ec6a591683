' Stand-in for the Manzana device library and the connected device, with only what Form1 calls.
' The device is a text file of "Property=value" lines keyed by the property names below, named by
' the environment variable IDEVICE_FILE (default idevice.txt in the working directory). About once
' a second a background thread looks at it: Connect is raised when it appears, Disconnect when it
' goes away, on that thread, as a real device library's events are.
Namespace Manzana

    Public Class ConnectEventArgs
        Inherits EventArgs
    End Class

    Public Class iPhone
        Public Event Connect(ByVal sender As Object, ByVal args As ConnectEventArgs)
        Public Event Disconnect(ByVal sender As Object, ByVal args As ConnectEventArgs)

        Private ReadOnly deviceFile As String = If(Environment.GetEnvironmentVariable("IDEVICE_FILE"), "idevice.txt")
        Private values As New Dictionary(Of String, String)

        Public Sub New()
            Dim watcher As New Thread(AddressOf Watch)
            watcher.IsBackground = True
            watcher.Start()
        End Sub

        Private Sub Watch()
            Dim connected As Boolean = False
            Do
                If File.Exists(deviceFile) <> connected Then
                    connected = Not connected
                    If connected Then
                        Dim read As New Dictionary(Of String, String)
                        For Each line As String In File.ReadAllLines(deviceFile)
                            Dim at As Integer = line.IndexOf("="c)
                            If at > 0 Then read(line.Substring(0, at).Trim()) = line.Substring(at + 1).Trim()
                        Next
                        values = read
                        RaiseEvent Connect(Me, New ConnectEventArgs)
                    Else
                        RaiseEvent Disconnect(Me, New ConnectEventArgs)
                    End If
                End If
                Thread.Sleep(1000)
            Loop
        End Sub

        Private Function Value(ByVal name As String) As String
            Dim found As String = Nothing
            values.TryGetValue(name, found)
            Return found
        End Function

        Public ReadOnly Property DeviceType As String
            Get
                Return Value("DeviceType")
            End Get
        End Property

        Public ReadOnly Property DeviceVersion As String
            Get
                Return Value("DeviceVersion")
            End Get
        End Property

        Public ReadOnly Property DeviceSerial As String
            Get
                Return Value("DeviceSerial")
            End Get
        End Property

        Public ReadOnly Property DeviceModelNumber As String
            Get
                Return Value("DeviceModelNumber")
            End Get
        End Property

        Public ReadOnly Property DeviceBasebandVersion As String
            Get
                Return Value("DeviceBasebandVersion")
            End Get
        End Property

        Public ReadOnly Property DeviceBasebandBootloaderVersion As String
            Get
                Return Value("DeviceBasebandBootloaderVersion")
            End Get
        End Property

        Public ReadOnly Property IsJailbreak As Boolean
            Get
                Return String.Equals(Value("IsJailbreak"), "True", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property
    End Class

End Namespace
