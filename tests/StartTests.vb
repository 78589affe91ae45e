''' <summary>
''' Checks Form1 before any connection is made. The port list must match the system's ports in
''' sorted order, the chart image must be 801 by 361 pixels, and every control must start disabled.
''' Choosing a port is what enables Initbutton.
''' </summary>
Public Class StartTests

    <Fact>
    Sub Start_ListsThePortsAndWaitsForOne()
        Using form As Form1 = Panel.Open()
            Assert.Equal(IO.Ports.SerialPort.GetPortNames().OrderBy(Function(name) name), form.PortComboBox.Items.Cast(Of String)())
            Assert.Equal(New Size(801, 361), form.PictureBox1.Image.Size)
            Assert.NotNull(form.PictureBox2.Image)
            For Each control As Control In {form.Initbutton, form.Button1, form.REDbar, form.AMBERbar, form.GREENbar, form.BLUEbar, form.CCTbar, form.SIGMAbar, form.INTbar}
                Assert.False(control.Enabled, control.Name)
            Next
            form.PortComboBox.SelectedItem = Panel.LampPort
            Assert.True(form.Initbutton.Enabled)
        End Using
    End Sub
End Class
