Public Class ColourTests

    <Fact>
    Sub ChannelBars_SendTheirLevel()
        Using form As Form1 = Panel.Connect()
            ' Channel levels run from 0 to 9999. The label shows each level as a percentage of
            ' 10000 with one decimal, so 5000 reads as 50.0%.
            Assert.Equal(":0105 01 5000", Panel.LampGets(Sub() Panel.Slide(form.REDbar, 5000)))
            Assert.Equal("50.0%", form.Label9.Text)
            Assert.Equal(":0105 02 2500", Panel.LampGets(Sub() Panel.Slide(form.GREENbar, 2500)))
            Assert.Equal("25.0%", form.Label11.Text)
            Assert.Equal(":0105 03 1000", Panel.LampGets(Sub() Panel.Slide(form.BLUEbar, 1000)))
            Assert.Equal("10.0%", form.Label12.Text)
            ' 9999 of 10000 is 99.99 %, which rounds to 100.0% on the amber label.
            Assert.Equal(":0105 04 9999", Panel.LampGets(Sub() Panel.Slide(form.AMBERbar, 9999)))
            Assert.Equal("100.0%", form.Label10.Text)
        End Using
    End Sub

    <Fact>
    Sub CctBar_SendsTheLocusMix_RedFullAt2000K_OrDisconnectsWhereThePortFails()
        Using form As Form1 = Panel.Connect()
            ' This sets the value without raising OnScroll, unlike Slide, so it only picks the
            ' blend that the CCT slide then uses. At sigma 100 the 2000 K mix puts red at full and
            ' amber dark.
            form.SIGMAbar.Value = 100
            Assert.Equal(":0104 9999 4208 0128 0000", Panel.LampGets(Sub() Panel.Slide(form.CCTbar, 2000)))
            Assert.Equal({"x = 0.5306", "y = 0.4184", "CCT = 2000", "Duv = 0.000", "100.0%"}, {form.Label16.Text, form.Label17.Text, form.Label18.Text, form.Label49.Text, form.Label9.Text})
            Assert.Equal({9999, 4208, 128, 0}, {form.REDbar.Value, form.GREENbar.Value, form.BLUEbar.Value, form.AMBERbar.Value})
            ' With the port closed under the form, the next send fails. The form shows a message
            ' box and drops to the disconnected state.
            form.SerialPort1.Close()
            Assert.Equal("Range is limited", Panel.MessageOf(Sub() Panel.Slide(form.CCTbar, 3000)))
            Assert.Equal("LUME-20R lamp is disconnected", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub

    <Fact>
    Sub SigmaBar_ReblendsTheCctMix_AndTheChartPoint()
        Using form As Form1 = Panel.Connect()
            ' At the starting sigma, the 4000 K mix uses green, blue and amber with red dark.
            ' Sigma 100 moves it onto red, green and blue with amber dark.
            Assert.Equal(":0104 0000 3002 2874 5540", Panel.LampGets(Sub() Panel.Slide(form.CCTbar, 4000)))
            Assert.Equal(":0104 6694 5331 2613 0000", Panel.LampGets(Sub() Panel.Slide(form.SIGMAbar, 100)))
            ' The returned command is ignored here. LampGets is used so that each step has reached
            ' the lamp before the next one starts.
            Panel.LampGets(Sub() Panel.Slide(form.SIGMAbar, 0))
            ' A flux of 50 %, then a channel bar, which puts the flux back to 100 %.
            Panel.LampGets(Sub() Panel.Slide(form.INTbar, 50))
            Panel.LampGets(Sub() Panel.Slide(form.REDbar, 0))
            Panel.LampGets(Sub() Panel.PressOnChart(form, form.PictureBox1.Width - 1, 0))
            Panel.ReleaseOnChart(form)
            Assert.Equal(":0104 1797 4391 3811 0000", Panel.LampGets(Sub() Panel.Slide(form.SIGMAbar, 100)))
            Assert.Equal("Sigma = 1.00", form.Label23.Text)
        End Using
    End Sub

    <Fact>
    Sub FluxBar_ScalesTheLevels_InDirectCctAndChartMode()
        Using form As Form1 = Panel.Connect()
            Panel.LampGets(Sub() Panel.Slide(form.REDbar, 8000))
            ' Flux scales the current levels: red 8000 at 50 % becomes 4000, which the label shows
            ' as 40.0%.
            Assert.Equal(":0104 4000 0000 0000 0000", Panel.LampGets(Sub() Panel.Slide(form.INTbar, 50)))
            Assert.Equal({4000, "40.0%"}, {form.REDbar.Value, form.Label9.Text})
            Assert.Equal(":0104 0000 0365 0259 4137", Panel.LampGets(Sub() Panel.Slide(form.CCTbar, 2000)))
            ' Back at 100 %, the CCT levels double up to rounding: 0365 becomes 0729 and 4137
            ' becomes 8275.
            Assert.Equal(":0104 0000 0729 0518 8275", Panel.LampGets(Sub() Panel.Slide(form.INTbar, 100)))
            Assert.Equal("Flux = 100 %", form.Label24.Text)
            Assert.Equal(":0104 0000 3765 3881 1487", Panel.LampGets(Sub() Panel.PressOnChart(form, form.PictureBox1.Width - 1, 0)))
            Panel.ReleaseOnChart(form)
            ' The chart point's levels are halved and rounded: 3765 / 2 = 1882.5 gives 1883, and
            ' 1487 / 2 = 743.5 gives 0744, which is 7.4%.
            Assert.Equal(":0104 0000 1883 1941 0744", Panel.LampGets(Sub() Panel.Slide(form.INTbar, 50)))
            Assert.Equal({"Flux = 50 %", "7.4%"}, {form.Label24.Text, form.Label10.Text})
            ' Picked at 50 %, then back to 100 %.
            Panel.LampGets(Sub() Panel.PressOnChart(form, form.PictureBox1.Width - 1, 0))
            Panel.ReleaseOnChart(form)
            ' A point picked at 50 % comes back to exactly the levels of a pick at 100 %, so the
            ' flux is applied on top of the picked point.
            Assert.Equal(":0104 0000 3765 3881 1487", Panel.LampGets(Sub() Panel.Slide(form.INTbar, 100)))
        End Using
    End Sub

    <Fact>
    Sub Chart_SendsThePickedPoint_OrDarkWhereNoMixReachesIt()
        Using form As Form1 = Panel.Connect()
            ' Right edge, top: 10000 K, Duv +0.05.
            Assert.Equal(":0104 0000 3765 3881 1487", Panel.LampGets(Sub() Panel.PressOnChart(form, form.PictureBox1.Width - 1, 0)))
            Assert.Equal({"CCT = 10000", "Duv = 0.050", "x = 0.2342", "y = 0.3322", "Flux = 100 %", "Sigma = 0.00"}, {form.Label18.Text, form.Label49.Text, form.Label16.Text, form.Label17.Text, form.Label24.Text, form.Label23.Text})
            Assert.Equal({0, 3765, 3881, 1487}, {form.REDbar.Value, form.GREENbar.Value, form.BLUEbar.Value, form.AMBERbar.Value})
            ' Timer2 runs only while the button is held down on the chart.
            Assert.True(form.Timer2.Enabled)
            Panel.ReleaseOnChart(form)
            Assert.False(form.Timer2.Enabled)
            ' Left edge, top: 2000 K, Duv +0.05 lies outside the RGB triangle.
            Assert.Equal(":0104 0000 0000 0000 0000", Panel.LampGets(Sub() Panel.PressOnChart(form, 0, 0)))
            Assert.Equal({0, 0, 0, 0}, {form.REDbar.Value, form.GREENbar.Value, form.BLUEbar.Value, form.AMBERbar.Value})
            Assert.Equal("0.0%", form.Label9.Text)
            Assert.False(form.Timer2.Enabled)
        End Using
    End Sub
End Class
