Public Class ConnectionTests

    <Fact>
    Sub Connect_ReadsTemperatureAndCalibration()
        Using form As Form1 = Panel.Connect()
            Assert.Equal("LUME-20R lamp is connected", form.ToolStripStatusLabel1.Text)
            Assert.Equal(Color.Green, form.StatusStrip1.BackColor)
            Assert.Equal("Disconnect", form.Initbutton.Text)
            Assert.Equal("T = 35 C", form.Label25.Text)
            ' lamp.txt: X, Y and Z of red, amber, green and blue.
            Assert.Equal({"46.823", "20.000", "00.067", "61.026", "45.000", "00.106", "12.143", "50.000", "09.286", "14.000", "04.000", "82.000"},
                         {form.Label2, form.Label3, form.Label14, form.Label34, form.Label35, form.Label36, form.Label38, form.Label39, form.Label40, form.Label42, form.Label43, form.Label44}.Select(Function(label) label.Text))
            ' Connecting enables every control and locks the port list while the session is open.
            Assert.True(form.Button1.Enabled And form.REDbar.Enabled And form.AMBERbar.Enabled And form.GREENbar.Enabled And form.BLUEbar.Enabled And form.CCTbar.Enabled And form.SIGMAbar.Enabled And form.INTbar.Enabled)
            Assert.False(form.PortComboBox.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Connect_WhereNoLampAnswers_AfterALampSession_StaysDisconnected()
        ' Any listed port other than the lamp's serves as one where nothing answers. First throws
        ' if there is no such port.
        Dim silentPort As String = IO.Ports.SerialPort.GetPortNames().First(Function(name) name <> Panel.LampPort)
        Using form As Form1 = Panel.Connect()
            ' This disconnects first, so the failed attempt starts from a panel that has just held
            ' a lamp session.
            form.Initbutton.PerformClick()
            form.PortComboBox.SelectedItem = silentPort
            Assert.Equal("Can't connect to Lume-20R", Panel.MessageOf(AddressOf form.Initbutton.PerformClick))
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("Connect", form.Initbutton.Text)
            Assert.Equal("LUME-20R lamp is disconnected", form.ToolStripStatusLabel1.Text)
            Assert.False(form.REDbar.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Connect_ToALampThatAnswersOnlyTheHandshake_Disconnects()
        ' A second cable, whose lamp end the test holds.
        Dim cable As Process = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=/dev/ttyUSB21 pty,raw,echo=0,link=/tmp/lume-slow-end") With {.UseShellExecute = False})
        Try
            Dim until As Date = Now.AddSeconds(5)
            ' And binds tighter than Or, so this waits for both socat links, or for five seconds,
            ' whichever comes first.
            Do Until IO.File.Exists("/dev/ttyUSB21") And IO.File.Exists("/tmp/lume-slow-end") Or Now > until
                Threading.Thread.Sleep(50)
            Loop
            Using lamp As New IO.Ports.SerialPort("/tmp/lume-slow-end") With {.NewLine = vbCrLf}, form As Form1 = Panel.Open()
                lamp.Open()
                Task.Run(Sub() lamp.WriteLine(lamp.ReadLine() & " 04"))
                form.PortComboBox.SelectedItem = "/dev/ttyUSB21"
                Assert.Equal("Can't connect to Lume-20R", Panel.MessageOf(AddressOf form.Initbutton.PerformClick))
                Assert.False(form.SerialPort1.IsOpen)
                Assert.Equal("LUME-20R lamp is disconnected", form.ToolStripStatusLabel1.Text)
                Assert.False(form.REDbar.Enabled)
            End Using
        Finally
            ' This runs even when an assertion fails, so neither the socat process nor its two
            ' links outlive the test.
            cable.Kill()
            IO.File.Delete("/dev/ttyUSB21")
            IO.File.Delete("/tmp/lume-slow-end")
        End Try
    End Sub

    <Fact>
    Sub Disconnect_ResetsThePanelAndClosesThePort()
        Using form As Form1 = Panel.Connect()
            form.Initbutton.PerformClick()
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("Connect", form.Initbutton.Text)
            Assert.Equal(Color.Red, form.StatusStrip1.BackColor)
            ' Disconnecting resets the readings to N/A instead of leaving the last values on show.
            Assert.Equal("T = N/A", form.Label25.Text)
            Assert.Equal("N/A", form.Label2.Text)
            Assert.False(form.Button1.Enabled Or form.CCTbar.Enabled Or form.INTbar.Enabled)
            Assert.True(form.PortComboBox.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ReadTemperature_RefreshesTheStaleReading()
        Using form As Form1 = Panel.Connect()
            ' This pumps messages for 4.5 s so the form's timers can run. After that, the shown
            ' temperature is marked with ? as no longer current.
            Dim until As Date = Now.AddSeconds(4.5)
            Do While Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Assert.Equal("T = ?", form.Label25.Text)
            ' Button1 asks again with :0102, and the reply restores the reading.
            Assert.Equal(":0102", Panel.LampGets(AddressOf form.Button1.PerformClick))
            Assert.Equal("T = 35 C", form.Label25.Text)
        End Using
    End Sub

    <Fact>
    Sub ReadTemperature_OnAFailedPort_Disconnects()
        Using form As Form1 = Panel.Connect()
            form.SerialPort1.Close()
            Assert.Equal("Range is limited", Panel.MessageOf(AddressOf form.Button1.PerformClick))
            Assert.Equal("LUME-20R lamp is disconnected", form.ToolStripStatusLabel1.Text)
            Assert.False(form.Button1.Enabled Or form.REDbar.Enabled)
        End Using
    End Sub

    <Fact>
    Sub SaveValues_AsksTheLampToStoreThem()
        Using form As Form1 = Panel.Connect()
            Dim message As String = Nothing
            ' MessageOf runs inside LampGets, so the box is closed while the command is being
            ' awaited. Its text is kept in a local for the check that follows.
            Assert.Equal(":0109", Panel.LampGets(Sub() message = Panel.MessageOf(AddressOf form.Button2.PerformClick)))
            Assert.Equal("Values are written in EEPROM", message)
        End Using
    End Sub

    <Fact>
    Sub ClosingTheWindow_ClosesThePort()
        ' The form is not disposed through Using, so this checks that Close alone releases the
        ' port.
        Dim form As Form1 = Panel.Connect()
        form.Close()
        Assert.False(form.SerialPort1.IsOpen)
    End Sub
End Class
