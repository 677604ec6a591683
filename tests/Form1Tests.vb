' Each test shows a real Form1 whose only input is the stand-ins' two files, and reads what the
' form shows. Message boxes are answered by a timer that presses their button.
Public Class Form1Tests
    ''' <summary>
    ''' Each test gets a fresh random temp folder for its device and services files, because xUnit
    ''' builds a new instance of this class for every test, so tests never see each other's files.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly deviceFile As String = Path.Combine(folder, "idevice.txt")
    ''' <summary>
    ''' Boxes already recorded and clicked; a box can still be open on the next 100 ms tick, and
    ''' this list keeps it from being recorded or clicked twice.
    ''' </summary>
    Private ReadOnly answered As New List(Of Form)
    ''' <summary>Caption and text of each message box shown, as "caption: text".</summary>
    Private ReadOnly messages As New List(Of String)
    ''' <summary>
    ''' Text of the button the timer presses; a box with no button of that text gets OK instead.
    ''' </summary>
    Private answer As String = "OK"
    Private form As Form1

    ''' <summary>Shows a new Form1 with the Apple Mobile Device service in the given state, or not installed.</summary>
    Private Function Start(Optional ByVal service As String = "Running") As Form1
        ' Deleting first and then writing only when a state is given means Nothing leaves the
        ' service unlisted, so any ServiceController call on it throws InvalidOperationException.
        Dim services As String = Path.Combine(folder, "services.txt")
        File.Delete(services)
        If service IsNot Nothing Then File.WriteAllText(services, "Apple Mobile Device=" & service)
        Environment.SetEnvironmentVariable("SERVICES_FILE", services)
        Environment.SetEnvironmentVariable("IDEVICE_FILE", deviceFile)
        ' The timer is started before Form1 is created so that boxes shown while the form is built
        ' or shown are answered too. Their modal loops still deliver its ticks, which lets Start
        ' return with them already closed.
        Dim answering As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler answering.Tick, AddressOf AnswerMessageBoxes
        form = New Form1
        form.Show()
        Return form
    End Function

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        ' Once the Using block has disposed the form, the timer disposes itself and stops ticking.
        If form.IsDisposed Then
            CType(sender, Timer).Dispose()
            Return
        End If
        ' ToList takes a snapshot, because clicking a box closes it and changes
        ' Application.OpenForms while the loop runs.
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf box Is Form1 OrElse answered.Contains(box) Then Continue For
            answered.Add(box)
            ' The form's Text is only the caption, so the message is read from the box's
            ' non-public msgbox_text field by reflection.
            messages.Add(box.Text & ": " & box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
            Dim button As Button = box.Controls.OfType(Of Button).First(Function(b) b.Text = answer OrElse b.Text = "OK")
            ' BeginInvoke posts the click, so it runs from the box's own message loop after this
            ' tick handler returns.
            box.BeginInvoke(New MethodInvoker(AddressOf button.PerformClick))
        Next
    End Sub

    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' This searches only the form's top-level controls by Name.
    ''' </summary>
    Private Function Shown(ByVal name As String) As Control
        Return form.Controls(name)
    End Function

    Private Function Status() As String
        Return CType(Shown("StatusStrip1"), StatusStrip).Items("ToolStripStatusLabel1").Text
    End Function

    ''' <summary>
    ''' The watcher polls about once a second and reads the file only when it appears, so new
    ''' contents are picked up only after an Unplug has removed the old file.
    ''' </summary>
    Private Sub Plug(ParamArray values As String())
        File.WriteAllLines(deviceFile, values)
        Assert.True(WaitFor(Function() Status().EndsWith("Connected")), "no device shown")
    End Sub

    Private Sub Unplug()
        File.Delete(deviceFile)
        ' Waiting on Label6 as well as the status makes sure the fields have been cleared, not
        ' just the status line.
        Assert.True(WaitFor(Function() Status() = "Waiting for iDevice..." AndAlso Shown("Label6").Text = ""), "device still shown")
    End Sub

    Private Shared Function IPhone(ByVal serial As String, ByVal model As String, ByVal baseband As String, Optional ByVal bootloader As String = "6.2_M3S2") As String()
        Return {"DeviceType=iPhone", "DeviceVersion=3.1.2", "DeviceSerial=" & serial, "DeviceModelNumber=" & model,
                "DeviceBasebandVersion=" & baseband, "DeviceBasebandBootloaderVersion=" & bootloader}
    End Function

    <Fact>
    Public Sub StartAsksForTheServiceAndGoesOnOnlyWhenItStarts()
        ' Yes accepts the offer to start the service. With Stopped, Start rewrites the file to
        ' Running and the device then connects. With Nothing, Start throws and a second failure
        ' box follows.
        answer = "Yes"
        Using Start("Stopped")
            Assert.Equal({"Services: Apple Mobile Device must be running, would you like start it?"}, messages)
            Plug(IPhone("88812ABCDEF", "MB046", "05.13.04"))
        End Using
        messages.Clear()
        Using Start(Nothing)
            Assert.Equal({"Services: Apple Mobile Device must be running, would you like start it?",
                          "Services: Failed to start Apple Mobile Device service"}, messages)
            File.WriteAllLines(deviceFile, IPhone("88812ABCDEF", "MB046", "05.13.04"))
            ' 2.5 seconds covers at least two watcher polls, and the device must still not be
            ' shown.
            Assert.False(WaitFor(Function() Shown("Label6").Text <> "", 2.5))
        End Using
    End Sub

    <Fact>
    Public Sub IPhoneShowsWhatItReports()
        Using Start()
            Assert.Equal("Waiting for iDevice...", Status())
            Plug(IPhone("88812ABCDEF", "MB046", "05.13.04", "6.2_M3S2"))
            Assert.Equal({"88812ABCDEF", "05.13.04", "6.2", "MB046"}, {"Label6", "Label3", "bootloader", "Label8"}.Select(Function(n) Shown(n).Text))
            Assert.Equal("iPhone (Firmware: 3.1.2) Connected", Status())
            Assert.Empty(messages)
        End Using
    End Sub

    <Theory>
    <InlineData("04.26.08", "YES", "ultrasn0w")>
    <InlineData("05.11.07", "YES", "blacksn0w")>
    <InlineData("04.05.04_G", "YES", "bootneuter")>
    <InlineData("05.13.04", "NO", Nothing)>
    Public Sub UnlockVerdictFollowsTheBaseband(ByVal baseband As String, ByVal verdict As String, ByVal link As String)
        Using Start()
            Plug(IPhone("88812ABCDEF", "MB046", baseband))
            Assert.Equal(verdict, Shown("unlockable").Text)
            Assert.Equal(If(link Is Nothing, Color.Red, Color.Lime), Shown("unlockable").ForeColor)
            ' The visible link buttons must be exactly the expected one, or none when there is no
            ' link.
            Assert.Equal({link}.Where(Function(l) l IsNot Nothing), {"ultrasn0w", "blacksn0w", "bootneuter"}.Where(Function(n) Shown(n).Visible))
        End Using
    End Sub

    ''' <summary>
    ''' The two MC131 cases differ only in serial characters four and five, 39 and 40, which the
    ''' test name treats as the week.
    ''' </summary>
    <Theory>
    <InlineData("88845ABCDEF", "MB046", "NO")>
    <InlineData("88839ABCDEF", "MC131", "NO")>
    <InlineData("88840ABCDEF", "MC131", "Maybe - Depends if Refurb.")>
    Public Sub IPhoneTetheredVerdictFollowsModelThenWeek(ByVal serial As String, ByVal model As String, ByVal verdict As String)
        Using Start()
            Plug(IPhone(serial, model, "05.13.04"))
            Assert.Equal(verdict, Shown("tethered").Text)
            Assert.Equal(If(verdict = "NO", Color.Lime, Color.Yellow), Shown("tethered").ForeColor)
        End Using
    End Sub

    <Theory>
    <InlineData("MC086", "YES")>
    <InlineData("MB528", "NO")>
    Public Sub IPodTouchHasNoBasebandAndIsTetheredWhenMC(ByVal model As String, ByVal tethered As String)
        Using Start()
            ' These lines give no baseband entries, so those properties return Nothing.
            Plug("DeviceType=iPod", "DeviceVersion=3.1.3", "DeviceSerial=9C012ABCDEF", "DeviceModelNumber=" & model)
            Assert.Equal({"N/A", "N/A", "N/A"}, {"Label3", "bootloader", "unlockable"}.Select(Function(n) Shown(n).Text))
            Assert.Equal(tethered, Shown("tethered").Text)
            Assert.Equal(tethered = "YES", Shown("btnTetheredBad").Visible)
            Assert.Equal("iPod Touch (Firmware: 3.1.3) Connected", Status())
        End Using
    End Sub

    <Fact>
    Public Sub Bootloader58BringsUpTheDowngradeAlert()
        Using Start()
            ' The alert must be answered by the timer, or Plug would never see Connected.
            Plug(IPhone("88812ABCDEF", "MB046", "05.13.04", "5.8_M3S2"))
            Assert.Equal("5.8", Shown("bootloader").Text)
            Assert.Single(messages)
            Assert.Contains("5.8 Bootloader", messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub UnpluggingClearsEverything()
        Using Start()
            Plug("DeviceType=iPod", "DeviceVersion=3.1.3", "DeviceSerial=9C012ABCDEF", "DeviceModelNumber=MC086")
            Unplug()
            Plug(IPhone("88812ABCDEF", "MB046", "04.26.08"))
            ' The iPod with MC086 showed btnTetheredBad; this checks that the next device resets
            ' it.
            Assert.False(Shown("btnTetheredBad").Visible)
            Unplug()
            Assert.All({"Label3", "Label6", "Label8", "unlockable", "bootloader", "tethered"}, Sub(n) Assert.Equal("", Shown(n).Text))
            Assert.All({"ultrasn0w", "blacksn0w", "bootneuter", "btnTetheredBad"}, Sub(n) Assert.False(Shown(n).Visible))
        End Using
    End Sub

    <Fact>
    Public Sub UnreadableDeviceEndsInTheErrorMessage()
        Using Start()
            ' A four-character serial, against the eleven used elsewhere, makes the form's
            ' handling end in a box captioned Error.
            File.WriteAllLines(deviceFile, IPhone("8884", "MC131", "05.13.04"))
            Assert.True(WaitFor(Function() messages.Count > 0))
            Assert.StartsWith("Error: ", messages(0))
            Assert.False(Status().EndsWith("Connected"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingEndsCleanly()
        ' Close on a form opened with Show disposes it, and the answering timer then disposes
        ' itself.
        Start().Close()
        Assert.True(form.IsDisposed)
    End Sub
End Class
