''' <summary>
''' One test a job of Form1, used as a person would, with the stand-in node on a port of its own and
''' Mono's serial parts from stubs/ as the start installs them.
''' </summary>
Public Class JobTests
    Private Const Port As String = "/dev/ttyUSB7"

    ''' <summary>
    ''' Runs once for the class, before any test makes a form that opens a port, since the dll
    ''' mappings must be in place before the first port opens.
    ''' </summary>
    Shared Sub New()
        MonoSerial.Install()
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        ' DoEvents lets the events queued by Show run before the test reads the form's controls.
        Application.DoEvents()
        Return form
    End Function

    Private Shared Sub Pick(form As Form1, name As String)
        ' Setting SelectedIndex triggers the same change handling as a user's choice, and the
        ' tests check the port state right after it.
        form.cmbCom.SelectedIndex = form.cmbCom.Items.IndexOf(name)
    End Sub

    ''' <summary>Runs the action, closes the message box it brings from a WinForms timer on this thread and returns its text.</summary>
    Private Shared Function MessageOf(action As Action) As String
        Dim text As String = Nothing
        ' A WinForms timer ticks on this thread, so it still fires inside the modal loop that a
        ' message box runs while the action waits.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        If box.GetType().Name = "MessageBoxForm" Then
                            closer.Stop()
                            ' Mono's message box form keeps its text in a private field, so
                            ' reflection reads it before the box is closed.
                            text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                            box.Close()
                            Exit For
                        End If
                    Next
                End Sub
            closer.Start()
            action()
            ' If no box appears within ten seconds, the result is Nothing and the caller's
            ' assertion fails instead of hanging.
            Dim deadline = Now.AddSeconds(10)
            While text Is Nothing AndAlso Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Using
        Return text
    End Function

    <Fact>
    Public Sub StartShowsTheFormWithItsArtAndTheMachinesPorts()
        Using node As New RadioNode(Port), form = Shown()
            Assert.Equal("GARRILOR Node Configurator", form.Text)
            Assert.Equal(64, form.PictureBox1.Image.Width)
            Assert.Equal(Drawing.Color.White.ToArgb(), form.Icon.ToBitmap().GetPixel(0, 0).ToArgb())
            Assert.Equal(IO.Ports.SerialPort.GetPortNames().OrderBy(Function(name) name), form.cmbCom.Items.Cast(Of String)().OrderBy(Function(name) name))
            Assert.Contains(Port, form.cmbCom.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingAPortOpensItOrSaysItIsNotAvailable()
        Using node As New RadioNode(Port), gone As New RadioNode("/dev/ttyUSB6"), form = Shown()
            Pick(form, Port)
            Assert.True(form.Serial.IsOpen)
            Assert.Equal(Port, form.Serial.PortName)
            ' The gone node's link disappears after the form has listed it, so choosing that name
            ' later fails to open.
            gone.Dispose()
            Assert.Equal("COM not avalable!", MessageOf(Sub() Pick(form, "/dev/ttyUSB6")))
            Assert.False(form.Serial.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub ProgramSendsEachFilledSettingAndTheDataRateCode()
        Using node As New RadioNode(Port), gone As New RadioNode("/dev/ttyUSB6"), form = Shown()
            Pick(form, Port)
            form.txtAddH.Text = "12"
            form.txtAddL.Text = "34"
            form.txtBaud.Text = "9600"
            form.txtPair.Text = "7"
            form.btnSend.PerformClick()
            Assert.Equal("Device programmed", form.Text)
            ' Keys are sorted because Dictionary order is not compared, and the empty channel
            ' field adds no key.
            Assert.Equal({"ADDRESS", "AIRDATARATE", "PAIRDEV"}, node.Settings.Keys.OrderBy(Function(name) name))
            Assert.Equal("12 34", node.Settings("ADDRESS"))
            Assert.Equal("4", node.Settings("AIRDATARATE"))
            Assert.Equal("7", node.Settings("PAIRDEV"))
            ' With 1200 the form still sends the data rate, but with an empty value, which
            ' replaces the earlier "4".
            form.txtBaud.Text = "1200"
            form.btnSend.PerformClick()
            Assert.Equal("", node.Settings("AIRDATARATE"))
            gone.Dispose()
            ' This first call swallows the box from the failed choice, leaving no open port for
            ' the send.
            MessageOf(Sub() Pick(form, "/dev/ttyUSB6"))
            Assert.Equal("COM not avalable!", MessageOf(Sub() form.btnSend.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub DevInfoShowsTheNodesReplyOnceTheBannerHasCome()
        Using node As New RadioNode(Port), gone As New RadioNode("/dev/ttyUSB6"), form = Shown()
            Pick(form, Port)
            ' Written straight into the node, so the DEVINFO reply begins with "CHANNEL 5",
            ' followed by CRLF and the banner.
            node.Settings("CHANNEL") = "5"
            Dim reply = MessageOf(Sub() form.btnInfo.PerformClick())
            ' The CR stays and the LF goes, so the form drops line feeds; an empty buffer
            ' afterwards shows that the banner ended the reply.
            Assert.StartsWith("CHANNEL 5" & vbCr & "NODE STAND-IN (C) DIGITAL LONG REACH", reply)
            Assert.DoesNotContain(vbLf, reply)
            Assert.Equal("", form.strBuffer)
            gone.Dispose()
            MessageOf(Sub() Pick(form, "/dev/ttyUSB6"))
            Assert.Equal("COM not avalable!", MessageOf(Sub() form.btnInfo.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        ' Launches the assembly that holds RadioNode as a separate process, with a node path no
        ' other test uses.
        Dim program = Process.Start("mono", GetType(RadioNode).Assembly.Location & " /dev/ttyUSB8")
        ' xdotool waits for a window named exactly E&xit, then clicks 10 pixels inside it.
        Dim click = Process.Start("xdotool", "search --sync --name ^E&xit$ mousemove --window %1 10 10 click 1")
        Assert.True(click.WaitForExit(30000) AndAlso click.ExitCode = 0)
        Assert.True(program.WaitForExit(10000))
        Assert.Equal(0, program.ExitCode)
    End Sub
End Class
