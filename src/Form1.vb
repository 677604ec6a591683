' Shows details of a connected phone or music player in a form, using the Manzana iPhone class:
' model, serial, bootloader and baseband versions, a tethered guess and an unlockable verdict. The
' form creates the device object on load, but only once the mobile device service is running. From
' then on, the Connect and Disconnect handlers drive everything. On connect, each field is filled
' by a no-argument method run through a control's Invoke, and the baseband value is handed over
' through a form field. On disconnect, ClearInfo blanks every field and hides the per-method link
' labels, so the next connect starts clean.
Imports Manzana
Imports System
Imports System.Diagnostics
Imports Microsoft.Win32

''' <summary>
''' Main window; also raises its own connect and disconnect events, which the empty handlers below
''' listen to.
''' </summary>
Public Class Form1
    Public Event iPhoneConnected()
    Public Event iPhoneDisconnected()
    ''' <summary>
    ''' Waits roughly dblSecs seconds while pumping window messages, so the form keeps repainting.
    ''' OneSec is 1/86400, and AddSeconds treats it as that many seconds, so it adds almost nothing
    ''' to the wait.
    ''' </summary>
    Public Sub Delay(ByVal dblSecs As Double)
        Const OneSec As Double = 1 / (60 * 60 * 24)
        Dim dblWaitTil As Date
        dblWaitTil = Now.AddSeconds(OneSec).AddSeconds(dblSecs)
        ' Busy loop: each pass checks the clock and handles pending messages, so a 2-second delay
        ' keeps one core busy for 2 seconds.
        Do Until Now > dblWaitTil
            Application.DoEvents() ' Allow Windows messages to be processed
        Loop
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Ends the whole application when this form closes, unless the close was itself caused by
        ' Application.Exit, which avoids calling Exit again while it is already running.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub
    Public Sub iPhoneConnected_Details() Handles Me.iPhoneConnected
    End Sub
    Public Sub iPhoneDisconnected_Details() Handles Me.iPhoneDisconnected
    End Sub


#Region "iPhone"
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to Connect and Disconnect as soon as
    ''' Form1_Load assigns a new iPhone.
    ''' </summary>
    Private WithEvents iPhoneInterface As iPhone
    ''' <summary>
    ''' Carries the baseband string into UpdateBasebandVersion, since the MethodInvoker delegates
    ''' take no arguments.
    ''' </summary>
    Private BasebandVersion As String

    ''' <summary>
    ''' Fills every field for the new device. Model, serial and bootloader come first, then the
    ''' branch on device type sets the tethered, baseband and unlockable fields.
    ''' </summary>
    Private Sub oniPhoneConnected(ByVal sender As Object, ByVal args As ConnectEventArgs) Handles iPhoneInterface.Connect
        Try
            Dim iPhoneType As String = iPhoneInterface.DeviceType

            'Update Model Number
            Label8.Invoke(New MethodInvoker(AddressOf Model))

            'Update Serial Number
            Label6.Invoke(New MethodInvoker(AddressOf SerialNumber))

            ' For non-iPod devices this may open a modal message box inside the Invoke, which
            ' pauses the rest of this handler until it is dismissed.
            bootloader.Invoke(New MethodInvoker(AddressOf BootloaderVersion))

            ' DeviceType is compared with exact, case-sensitive text; any value other than "iPod"
            ' takes the phone branch.
            If (iPhoneType = "iPod") Then
                'Check If iPod is tethered 2nd Gen iPod touches usually MC
                tethered.Invoke(New MethodInvoker(AddressOf IsTetherediPod))

                'Update Baseband version. iPod's don't have one.
                iPhoneType = "iPod Touch"
                ' Set before the Invoke below reads it, so the label shows "N/A" rather than the
                ' previous device's value.
                BasebandVersion = "N/A"
                Label3.Invoke(New MethodInvoker(AddressOf UpdateBasebandVersion))

                'iPods can't be unlocked.
                unlockable.Invoke(New MethodInvoker(AddressOf UnlockNO))

            Else
                'Check If iPhone is tethered
                tethered.Invoke(New MethodInvoker(AddressOf IsTetherediPhone))
                'Update Baseband version.
                BasebandVersion = iPhoneInterface.DeviceBasebandVersion
                ' The same field is filled from the device first, so the label and the checks
                ' below see one value.
                Label3.Invoke(New MethodInvoker(AddressOf UpdateBasebandVersion))

                ' Exact string matches; at most one of the three link labels becomes visible, and
                ' any other version, such as "05.11.08", falls through to UnlockNO.
                If BasebandVersion = "04.26.08" Then 'UltraSn0w Unlockable 2G
                    unlockable.Invoke(New MethodInvoker(AddressOf ultrasn0wYES))

                ElseIf BasebandVersion = "05.11.07" Then 'Blacksn0w Unlockable 3G
                    unlockable.Invoke(New MethodInvoker(AddressOf blacksn0wYES))

                ElseIf BasebandVersion = "04.05.04_G" Then 'Bootneutter Unlockable a few iPhones
                    unlockable.Invoke(New MethodInvoker(AddressOf BootNeuterYES))

                Else 'Not unlockable
                    unlockable.Invoke(New MethodInvoker(AddressOf UnlockNO))
                End If

            End If

            ' iPhoneType is "iPod Touch" here for iPods, since it was renamed only for this status
            ' text.
            Me.ToolStripStatusLabel1.Text = iPhoneType & " (Firmware: " & iPhoneInterface.DeviceVersion & ") Connected"


        Catch ex As Exception
            ' Err.Description carries the caught exception's message. Any failure, including a
            ' short model, serial or bootloader string in the helpers, ends the update early and
            ' leaves the status text unchanged.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub


    ''' <summary>
    ''' Marks the device as tethered when its model number starts with "MC" or "PC", and shows the
    ''' help button in that case.
    ''' </summary>
    Public Sub IsTetherediPod()

        Dim model As String = iPhoneInterface.DeviceModelNumber
        ' Drops the last three characters: "MC086" (5 characters) gives "MC". A 6-character model
        ' gives a 3-character prefix, which never matches, and a model shorter than 3 characters
        ' throws.
        Dim prefix As String = model.Substring(0, model.Length - 3)

        'Check for Mastered Cards
        If prefix = "MC" Or prefix = "PC" Then 'Is tethered
            tethered.Text = "YES"
            tethered.ForeColor = Color.Red
            btnTetheredBad.Visible = True
        Else
            tethered.Text = "NO"
            tethered.ForeColor = Color.Lime
        End If

    End Sub

    ''' <summary>
    ''' Decides in order: an "MB" or "MA" model prefix means NO, else a serial number below 40 means
    ''' NO, else "Maybe".
    ''' </summary>
    Public Sub IsTetherediPhone()

        Dim model As String = iPhoneInterface.DeviceModelNumber
        Dim serial As String = iPhoneInterface.DeviceSerial
        ' Takes serial.Length - 9 characters starting at index 3. For an 11-character serial
        ' that is the two characters at indexes 3 and 4, and they are converted to Integer.
        ' Non-numeric text or a serial shorter than 10 characters throws.
        Dim servnum As Integer = serial.Substring(3, serial.Length - 9)
        ' Same rule as the iPod check: a 5-character model such as "MB046" yields "MB".
        Dim prefix As String = model.Substring(0, model.Length - 3)

        'Check for Mastered Cards
        If prefix = "MB" Or prefix = "MA" Then 'Not tethered
            tethered.Text = "NO"
            tethered.ForeColor = Color.Lime

        ElseIf servnum < 40 Then ' Not tethered
            tethered.Text = "NO"
            tethered.ForeColor = Color.Lime

        Else
            tethered.Text = "Maybe - Depends if Refurb."
            tethered.ForeColor = Color.Yellow
        End If

    End Sub

    ''' <summary>
    ''' Used both for iPods and for phones whose baseband matched none of the known versions; it
    ''' checks the device type again to pick "N/A" in cyan or "NO" in red.
    ''' </summary>
    Public Sub UnlockNO()
        If iPhoneInterface.DeviceType = "iPod" Then
            unlockable.Text = "N/A"
            unlockable.ForeColor = Color.Cyan
        Else
            unlockable.Text = "NO"
            unlockable.ForeColor = Color.Red
        End If

    End Sub

    Public Sub BootNeuterYES()
        unlockable.Text = "YES"
        unlockable.ForeColor = Color.Lime
        bootneuter.Visible = True
    End Sub

    Public Sub ultrasn0wYES()
        unlockable.Text = "YES"
        unlockable.ForeColor = Color.Lime
        ultrasn0w.Visible = True
    End Sub

    Public Sub blacksn0wYES()
        unlockable.Text = "YES"
        unlockable.ForeColor = Color.Lime
        blacksn0w.Visible = True
    End Sub

    Public Sub Model()
        Label8.Text = iPhoneInterface.DeviceModelNumber
    End Sub

    ''' <summary>
    ''' Runs on disconnect and resets everything the connect path can set, including the four
    ''' conditionally shown controls, so none carries over to the next device.
    ''' </summary>
    Public Sub ClearInfo()
        Label3.Text = ""
        Label6.Text = ""
        Label8.Text = ""
        unlockable.Text = ""
        bootloader.Text = ""
        tethered.Text = ""
        ultrasn0w.Visible = False
        blacksn0w.Visible = False
        bootneuter.Visible = False
        btnTetheredBad.Visible = False
    End Sub
    Public Sub SerialNumber()
        Label6.Text = iPhoneInterface.DeviceSerial

    End Sub

    ''' <summary>
    ''' iPods get "N/A" and skip the read. For other devices the last five characters of the
    ''' reported version are dropped, so an 8-character value keeps its first three, and a value
    ''' shorter than five throws.
    ''' </summary>
    Public Sub BootloaderVersion()

        If iPhoneInterface.DeviceType = "iPod" Then
            bootloader.Text = "N/A"
            Exit Sub
        End If

        'Update Bootloader
        Dim fullVersion As String = iPhoneInterface.DeviceBasebandBootloaderVersion
        Dim final As String = fullVersion.Substring(0, fullVersion.Length - 5) 'Cuts # Off; Ex: 5.8 intead of 5.8 (1234)
        bootloader.Text = final

        'Fuzzyband msg if 5.8 boot is present
        If final = "5.8" Then
            MsgBox("ALERT!: Hello fellow 3G User! If you are not an unlocker, you can stop reading. If you are and accidentally updated your baseband, you are in luck! Your iPhone has the 5.8 Bootloader which is able to downgrade Basebands to a unlockable baseband! You can launch Cydia (once jailbroken), and search for ""Fuzzy Band"", Then go to your home screen, launch the app, and downgrade. Then you can go ahead and use ultrasn0w! Hope this helps.")
        End If
    End Sub

    Public Sub UpdateBasebandVersion()
        Label3.Text = BasebandVersion
    End Sub

    ''' <summary>
    ''' Raises the form's own event first, then resets the status text and clears the fields through
    ''' Me.Invoke.
    ''' </summary>
    Private Sub oniPhoneDisconnected(ByVal sender As Object, ByVal args As ConnectEventArgs) Handles iPhoneInterface.Disconnect
        RaiseEvent iPhoneDisconnected()

        Me.ToolStripStatusLabel1.Text = "Waiting for iDevice..."

        Me.Invoke(New MethodInvoker(AddressOf ClearInfo))
    End Sub
#End Region


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without the service no device object is created. Declining or failing to start it ends
        ' Load before iPhoneInterface is set, so the form stays open but never reacts to devices.
        If Not ServiceRunning("Apple Mobile Device") Then
            Select Case MsgBox("Apple Mobile Device must be running, would you like start it?", _
                MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Services")
                Case MsgBoxResult.Yes
                    If Not StartService("Apple Mobile Device") Then
                        MsgBox("Failed to start Apple Mobile Device service", _
                            MsgBoxStyle.Critical, "Services")
                        Exit Sub
                    End If
                Case Else
                    MsgBox("Unable to continue", MsgBoxStyle.Critical, "Services")
                    Exit Sub
            End Select
        End If

        Me.ToolStripStatusLabel1.Text = "Waiting for iDevice..."

        ' Assigning the WithEvents field is what hooks up oniPhoneConnected and
        ' oniPhoneDisconnected.
        iPhoneInterface = New iPhone


        Me.Timer1.Start()
    End Sub

    ''' <summary>
    ''' ServiceController throws InvalidOperationException for an unknown service name, which is
    ''' reported here as not running.
    ''' </summary>
    Private Function ServiceRunning(ByVal name As String) As Boolean
        Try
            Return New ServiceController(name).Status = ServiceControllerStatus.Running
        Catch ex As InvalidOperationException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Waits up to 30 seconds for the Running state. A start failure, or the timeout exception from
    ''' WaitForStatus, returns False.
    ''' </summary>
    Private Function StartService(ByVal name As String) As Boolean
        Try
            Dim service As New ServiceController(name)
            service.Start()
            service.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ends the application through Application.Exit, so FormClosing does not call Exit a second
    ''' time.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Opens the link in the default browser, through the shell.
        Process.Start("http://sampleauthor.example")
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        ' Hover highlight; MouseLeave restores cyan, and the link labels below use the same
        ' white-on-hover pattern with blue.
        Label2.ForeColor = Color.White
    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Label2.ForeColor = Color.Cyan
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the device's jailbreak flag as text; with no device object yet, the call throws.
        MsgBox(iPhoneInterface.IsJailbreak)

    End Sub

    Private Sub ultrasn0w_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ultrasn0w.Click
        Process.Start("http://blog.iphone-dev.org/post/128573459/ultras-now")
    End Sub

    Private Sub ultrasn0w_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ultrasn0w.MouseEnter
        ultrasn0w.ForeColor = Color.White
    End Sub

    Private Sub ultrasn0w_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ultrasn0w.MouseLeave
        ultrasn0w.ForeColor = Color.Blue
    End Sub

    Private Sub blacksn0w_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blacksn0w.Click
        Process.Start("http://blacksn0w-news.example/2009/11/blacksn0w-is-live.html")
    End Sub

    Private Sub blacksn0w_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blacksn0w.MouseEnter
        blacksn0w.ForeColor = Color.White
    End Sub

    Private Sub blacksn0w_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blacksn0w.MouseLeave
        blacksn0w.ForeColor = Color.Blue
    End Sub

    Private Sub btnTetheredBad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTetheredBad.Click
        ' Shown only after a tethered result from the iPod check, the only place that makes this
        ' button visible.
        MsgBox("Being Tethered means that everytime you reboot your jailbroken device, you must relaunch the jailbreak. Take blackra1n for example. Everytime you reboot, you must relaunch and make it ra1n. Unfortunatly though, you cannot use blackra1n/redsn0w unless you are on 3.1/3.1.2. If you are at a higher firmware. You must have SHSH blobs in order to downgrade!")
    End Sub

    Private Sub bootneuter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bootneuter.Click
        Process.Start("http://www.iclarified.com/entry/index.php?enid=4255")
    End Sub

    Private Sub bootneuter_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bootneuter.MouseEnter
        bootneuter.ForeColor = Color.White
    End Sub

    Private Sub bootneuter_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bootneuter.MouseLeave
        bootneuter.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Empty click handler; clicking the baseband label does nothing.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub
End Class
