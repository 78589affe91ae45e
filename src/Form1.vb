''' <summary>
''' Controls a four-channel lamp (red, amber, green, blue) over a serial port. Connecting reads each
''' channel's X, Y, Z calibration, and each slider move or chart drag computes channel levels and
''' writes them as text commands. Levels come from the manual channel bars, from the CCT bar via
''' Colourvalues and Fluxset, or from dragging on PictureBox1, where Timer2 calls picout. Both
''' colour paths solve an RGB mix and an amber-green-blue mix for a target chromaticity and blend
''' the two by the sigma bar. The flags sigmalocation, sigmavai and intvai record which path set the
''' levels, so INTbar and SIGMAbar rescale the right ones.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Filled in Load from SerialPort.GetPortNames and copied into PortComboBox; the chosen name
    ''' becomes SerialPort1.PortName on connect.
    ''' </summary>
    Dim myPort As Array    'COM tanımı
    Dim CCT As Single 'CCT tanımı
    Dim int_val As Single 'total flux factor, 1 = 100%
    ''' <summary>
    ''' Target chromaticity of the CCT bar path, set by Colourvalues; picout uses its own local
    ''' xcorP, ycorP instead.
    ''' </summary>
    Dim xcor As Single
    Dim ycor As Single
    ''' <summary>
    ''' Calibration X, Y, Z of each channel (R red, A amber, G green, B blue), parsed back from the
    ''' calibration labels after connecting.
    ''' </summary>
    Dim RX As Single
    Dim RY As Single
    Dim RZ As Single
    Dim AX As Single
    Dim AY As Single
    Dim AZ As Single
    Dim GX As Single
    Dim GY As Single
    Dim GZ As Single
    Dim BX As Single
    Dim BY As Single
    Dim BZ As Single
    ''' <summary>
    ''' X+Y+Z sums of each channel; the mix solvers divide by these, so they must be set before any
    ''' colour path runs, which connecting does.
    ''' </summary>
    Dim RRR As Single
    Dim AAA As Single
    Dim GGG As Single
    Dim BBB As Single
    ''' <summary>
    ''' Intermediate ratios of the mix solve. Colourvalues, Fluxset and picout all overwrite them,
    ''' so they carry no meaning between calls.
    ''' </summary>
    Dim kr As Double
    Dim KG As Double
    Dim BR1 As Double
    Dim BR2 As Double
    Dim BR As Double
    ''' <summary>
    ''' Weights of the red-green-blue mix for the current target, later scaled to lamp units (times
    ''' 10000 and rounded, or times 9999 in picout).
    ''' </summary>
    Dim R As Double
    Dim G As Double
    Dim B As Double
    Dim ka As Double
    Dim KGA As Double
    Dim BRA1 As Double
    Dim BRA2 As Double
    Dim BRA As Double
    ''' <summary>
    ''' Weights of the amber-green-blue mix: amber, its green share and its blue share.
    ''' </summary>
    Dim A As Double
    Dim GA As Double
    Dim BA As Double
    ''' <summary>
    ''' Set by Fluxset to the red level of the 2000 K mix; Colourvalues divides by it so red reaches
    ''' 9999 at 2000 K, sigma 1 and full flux.
    ''' </summary>
    Dim Rnorm As Double
    Dim RGB As Double
    Dim AGB As Double
    Dim RAGB As Double
    ''' <summary>
    ''' Y of the RGB and AGB mixes, from each channel's Y calibration weighted by the mix.
    ''' </summary>
    Dim YR As Single
    Dim YA As Single

    Dim lowCCT As Single
    Dim xcorL As Single
    Dim ycorL As Single
    ''' <summary>
    ''' Y of the 2000 K RGB mix from Fluxset; Colourvalues scales both mixes to this Y.
    ''' </summary>
    Dim YRL As Double
    
    ''' <summary>
    ''' Set when picout draws its marker; the next Colourvalues or Disconnect refreshes PictureBox1
    ''' to erase it, since drawing done through CreateGraphics is not repainted.
    ''' </summary>
    Dim elip As Boolean 'if ellipse is drawn
    ''' <summary>
    ''' True after a chart pick; CCTbar_Scroll clears it. INTbar and SIGMAbar use it to choose
    ''' between re-blending the chart mixes and rerunning Colourvalues.
    ''' </summary>
    Dim sigmalocation As Boolean
    ''' <summary>
    ''' True when the last chart pick gave only non-negative weights; false after an unreachable
    ''' pick or a CCT bar move.
    ''' </summary>
    Dim sigmavai As Boolean
    ''' <summary>
    ''' True after a manual channel bar move, so that INTbar then scales the bar values captured by
    ''' Bar_val instead of recomputing a colour.
    ''' </summary>
    Dim intvai As Boolean
    Dim CCTMIR As Double
    ''' <summary>
    ''' Largest Duv offset picout allows; the chart's vertical axis maps onto the range from -UV_dev
    ''' to +UV_dev.
    ''' </summary>
    Dim UV_dev As Double
    Dim CCT_dev As Double
    ''' <summary>
    ''' CCT of the last chart pick; it is 10000 until the first pick.
    ''' </summary>
    Dim cct1 As Double
    Dim ucor As Double
    Dim vcor As Double
    Dim v_is As Double
    Dim incoming As String    'Received string
   

    ''' <summary>
    ''' Current level per channel in lamp units, sent as four digits in commands and shown divided
    ''' by 10000 as a percentage.
    ''' </summary>
    Dim R_val As Single
    Dim A_val As Single
    Dim G_val As Single
    Dim B_val As Single

    Dim cpos As Point 'cursor point
    ''' <summary>
    ''' Toggled by Initbutton: False means the next click connects, True means it disconnects.
    ''' </summary>
    Dim ready As Boolean = False 'Lume-20R is not ready
    
    ''' <summary>
    ''' Discards unsent and unread data before closing, so a pending command is dropped rather than
    ''' sent as the form closes.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If SerialPort1.IsOpen = True Then
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Defaults are full flux, chart CCT 10000 and a Duv limit of 0.05. Every level-setting
        ' control stays disabled until a connection succeeds, and Initbutton is enabled only once
        ' a port is picked.
        int_val = 1
        cct1 = 10000
        UV_dev = 0.05
        CCT = 2000
        intvai = False

        myPort = System.IO.Ports.SerialPort.GetPortNames()  'Used COM port
        ' ReadLine in every request and reply exchange waits for this CR LF ending.
        SerialPort1.NewLine = vbCrLf 'For new line
        PortComboBox.Items.AddRange(myPort) 'COM ports to combobox

        'Buttons & Scrollbars disabled
        Button1.Enabled = False
        Initbutton.Enabled = False
        REDbar.Enabled = False
        AMBERbar.Enabled = False
        GREENbar.Enabled = False
        BLUEbar.Enabled = False
        CCTbar.Enabled = False
        SIGMAbar.Enabled = False
        INTbar.Enabled = False

    End Sub

    ''' <summary>
    ''' Acts as both connect and disconnect. Connecting sends a handshake, requires the eighth
    ''' character of the reply to be "4", then reads the temperature and the four channels'
    ''' calibration. Any failure along the way calls Disconnect, which also closes the port.
    ''' </summary>
    Private Sub Initbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Initbutton.Click
        If ready = False Then 'If Lume-20R not ready
            SerialPort1.PortName = PortComboBox.Text 'Combobox
            Dim isopen As Boolean 'Variable for openning serial port
            Try 'Try to open COM port
                SerialPort1.Open() 'Open serial port
                isopen = SerialPort1.IsOpen 'Is it open?
                ' ReadLine blocks until a reply ending in CR LF arrives; a read timeout or other
                ' failure lands in the Catch.
                SerialPort1.Write(":0101" & vbCrLf) 'Write a string
                incoming = SerialPort1.ReadLine() 'Read the answer
            Catch ex As Exception 'If can't open the port
                isopen = False
                incoming = "" 'No reply, and not the last one of an earlier connection
                MsgBox("Can't connect to Lume-20R")
            End Try
            ' Mid returns an empty string when the reply is shorter than eight characters, so a
            ' short or empty reply also ends in Disconnect.
            If SerialPort1.IsOpen And (Mid(incoming, 8, 1) = "4") Then 'If the port is open and LUME is reported...
                Try 'The lamp may still fail to answer, or answer a short line, after the handshake
                    ready = True 'LUME-20R is ready
                    SerialPort1.DiscardInBuffer() 'Discards the data from the receive buffer of the SerialPort object.
                    SerialPort1.DiscardOutBuffer() 'Discards the data from the send buffer of the SerialPort object.
                    Initbutton.Text = "Disconnect" 'Change to disconnect button
                    SerialPort1.Write(":0102" & vbCrLf) 'Read lamp temperature
                    incoming = SerialPort1.ReadLine() 'Read answer
                    Label25.Text = "T = " & Mid(incoming, 7, 2) & " C" 'Temperature to Label 25
                    ToolStripStatusLabel1.Text = "LUME-20R lamp is connected" 'Change text
                    StatusStrip1.BackColor = Color.Green 'Change color
                    Timer1.Start() 'Start timer1
                    PortComboBox.Enabled = False 'Not possible to change port combobox
                    'Show buttons and scrollbars
                    Button1.Enabled = True
                    REDbar.Enabled = True
                    AMBERbar.Enabled = True
                    GREENbar.Enabled = True
                    BLUEbar.Enabled = True
                    CCTbar.Enabled = True
                    SIGMAbar.Enabled = True
                    INTbar.Enabled = True
                    'Clean & open buffers
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    ' Calibration request per channel: 01 red, 02 green, 03 blue, 04 amber. Each
                    ' reply holds X, Y, Z as five-digit fields at characters 12, 20 and 28,
                    ' divided by 1000, so "12345" shows as 12.345. A short or non-numeric field
                    ' makes CDbl throw into the Catch.
                    SerialPort1.Write(":0103 01" & vbCrLf) 'Read red calibration data
                    incoming = SerialPort1.ReadLine() 'Read answer
                    Label2.Text = Format(CDbl(Mid(incoming, 12, 5)) / 1000, "00.000") 'X red
                    Label3.Text = Format(CDbl(Mid(incoming, 20, 5)) / 1000, "00.000") 'Y red
                    Label14.Text = Format(CDbl(Mid(incoming, 28, 5)) / 1000, "00.000") 'Z red
                    'Clean & open buffers
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(":0103 02" & vbCrLf) 'Read green data
                    incoming = SerialPort1.ReadLine()
                    Label38.Text = Format(CDbl(Mid(incoming, 12, 5)) / 1000, "00.000") 'X green
                    Label39.Text = Format(CDbl(Mid(incoming, 20, 5)) / 1000, "00.000") 'Y green
                    Label40.Text = Format(CDbl(Mid(incoming, 28, 5)) / 1000, "00.000") 'Z green
                    'Clean & open buffers
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(":0103 03" & vbCrLf) 'Read blue data
                    incoming = SerialPort1.ReadLine()
                    Label42.Text = Format(CDbl(Mid(incoming, 12, 5)) / 1000, "00.000") 'X blue
                    Label43.Text = Format(CDbl(Mid(incoming, 20, 5)) / 1000, "00.000") 'Y blue
                    Label44.Text = Format(CDbl(Mid(incoming, 28, 5)) / 1000, "00.000") 'Z blue
                    'Clean & open buffers
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()
                    SerialPort1.Write(":0103 04" & vbCrLf) 'Read amber data
                    incoming = SerialPort1.ReadLine()
                    Label34.Text = Format(CDbl(Mid(incoming, 12, 5)) / 1000, "00.000") 'X amber
                    Label35.Text = Format(CDbl(Mid(incoming, 20, 5)) / 1000, "00.000") 'Y amber
                    Label36.Text = Format(CDbl(Mid(incoming, 28, 5)) / 1000, "00.000") 'Z amber
                    'Clean & open buffers
                    SerialPort1.DiscardInBuffer()
                    SerialPort1.DiscardOutBuffer()

                    ' The channel values are read back from the label text, so they keep only the
                    ' three decimals shown.
                    RX = CSng(Label2.Text)
                    RY = CSng(Label3.Text)
                    RZ = CSng(Label14.Text)
                    AX = CSng(Label34.Text)
                    AY = CSng(Label35.Text)
                    AZ = CSng(Label36.Text)
                    GX = CSng(Label38.Text)
                    GY = CSng(Label39.Text)
                    GZ = CSng(Label40.Text)
                    BX = CSng(Label42.Text)
                    BY = CSng(Label43.Text)
                    BZ = CSng(Label44.Text)

                    ' These sums are the chromaticity denominators: a channel's x is its X divided
                    ' by its sum.
                    AAA = AX + AY + AZ
                    RRR = RX + RY + RZ
                    GGG = GX + GY + GZ
                    BBB = BX + BY + BZ
                Catch ex As Exception
                    Call Disconnect()
                    MsgBox("Can't connect to Lume-20R")
                End Try
            Else
                ' The port opened but the reply was not a valid handshake.
                Call Disconnect()
            End If
        Else
            ' Already connected, so the button reads "Disconnect".
            Call Disconnect()
        End If
    End Sub

    ''' <summary>
    ''' Manual path, which sends only this one channel. intvai is set and INTbar reset to 100 so
    ''' that a later INTbar move scales from these exact bar values; Bar_val captures all four bars
    ''' so the other channels are scaled too.
    ''' </summary>
    Private Sub REDbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles REDbar.Scroll
        intvai = True
        INTbar.Value = 100
        int_val = 1
        Call Bar_val()
        ' A bar value of 5000 shows as 50.0% and is sent as four digits, as in ":0105 01 5000".
        Label9.Text = Format(REDbar.Value / 10000, "#0.0%")
        Try
            SerialPort1.Write(":0105 01 " & Format(REDbar.Value, "0000") & vbCrLf) 'Write values to LUME
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    ''' <summary>
    ''' Same as REDbar_Scroll for amber, whose channel code is 04.
    ''' </summary>
    Private Sub AMBERbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AMBERbar.Scroll
        intvai = True
        INTbar.Value = 100
        int_val = 1
        Call Bar_val()
        Label10.Text = Format(AMBERbar.Value / 10000, "#0.0%")
        Try
            SerialPort1.Write(":0105 04 " & Format(AMBERbar.Value, "0000") & vbCrLf)
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    ''' <summary>
    ''' Same as REDbar_Scroll for green, whose channel code is 02.
    ''' </summary>
    Private Sub GREENbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GREENbar.Scroll
        intvai = True
        INTbar.Value = 100
        int_val = 1
        Call Bar_val()
        Label11.Text = Format(GREENbar.Value / 10000, "#0.0%")
        Try
            SerialPort1.Write(":0105 02 " & Format(GREENbar.Value, "0000") & vbCrLf)
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    ''' <summary>
    ''' Same as REDbar_Scroll for blue, whose channel code is 03.
    ''' </summary>
    Private Sub BLUEbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BLUEbar.Scroll
        intvai = True
        INTbar.Value = 100
        int_val = 1
        Call Bar_val()
        Label12.Text = Format(BLUEbar.Value / 10000, "#0.0%")
        Try
            SerialPort1.Write(":0105 03 " & Format(BLUEbar.Value, "0000") & vbCrLf)
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving chart and manual modes makes later INTbar and SIGMAbar moves rerun Colourvalues for
    ''' the bar CCT.
    ''' </summary>
    Private Sub CCTbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCTbar.Scroll
        sigmalocation = False
        intvai = False
        sigmavai = False
        Call Colourvalues()
    End Sub

    ''' <summary>
    ''' Rescales the last levels by the bar's percentage, with the source chosen by the mode flags.
    ''' Each branch starts again from an unscaled base, so repeated moves don't compound.
    ''' </summary>
    Private Sub INTbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INTbar.Scroll
        int_val = INTbar.Value / 100
        ' In chart mode, the mixes of the last chart pick are blended by sigma, as picout does,
        ' scaled by the intensity bar and all four are written at once.
        If sigmalocation = True And intvai = False And sigmavai = True Then
            Label24.Text = "Flux = " & Format(INTbar.Value / 100, "0 %")
            Call Sigma_val()
            Label9.Text = Format(R_val * INTbar.Value / 100 / 10000, "#0.0%")
            Label10.Text = Format(A_val * INTbar.Value / 100 / 10000, "#0.0%")
            Label11.Text = Format(G_val * INTbar.Value / 100 / 10000, "#0.0%")
            Label12.Text = Format(B_val * INTbar.Value / 100 / 10000, "#0.0%")
            ' The bars follow the scaled levels.
            REDbar.Value = R_val * INTbar.Value / 100
            AMBERbar.Value = A_val * INTbar.Value / 100
            GREENbar.Value = G_val * INTbar.Value / 100
            BLUEbar.Value = B_val * INTbar.Value / 100
            Try
                ' Four-channel command in R, G, B, A order, each level written as a space and four
                ' digits.
                SerialPort1.Write(":0104" & Format(R_val * INTbar.Value / 100, " 0000") & Format(G_val * INTbar.Value / 100, " 0000") & Format(B_val * INTbar.Value / 100, " 0000") & Format(A_val * INTbar.Value / 100, " 0000") & vbCrLf)
                SerialPort1.DiscardOutBuffer()
            Catch ex As Exception
                Call Disconnect()
                MsgBox("Range is limited")
            End Try
        ElseIf sigmalocation = False And intvai = False Then
            Call Colourvalues()
        End If
        ' Manual mode: red captured at 8000 with the bar at 50 gives 4000, and moving back to 100
        ' restores 8000 because R_val itself is never changed here.
        If intvai = True Then
            Label9.Text = Format(R_val * int_val / 10000, "#0.0%")
            Label10.Text = Format(A_val * int_val / 10000, "#0.0%")
            Label11.Text = Format(G_val * int_val / 10000, "#0.0%")
            Label12.Text = Format(B_val * int_val / 10000, "#0.0%")
            REDbar.Value = R_val * int_val
            AMBERbar.Value = A_val * int_val
            GREENbar.Value = G_val * int_val
            BLUEbar.Value = B_val * int_val
            Try
                SerialPort1.Write(":0104" & Format(R_val * int_val, " 0000") & Format(G_val * int_val, " 0000") & Format(B_val * int_val, " 0000") & Format(A_val * int_val, " 0000") & vbCrLf)
                SerialPort1.DiscardInBuffer()
                SerialPort1.DiscardOutBuffer()
            Catch ex As Exception
                Call Disconnect()
                MsgBox("Range is limited")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' In chart mode, re-blends the picked mixes at the new sigma, scales them by the current flux
    ''' and sends them. Otherwise, unless a chart pick is still active, it recomputes from the CCT
    ''' bar.
    ''' </summary>
    Private Sub SIGMAbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIGMAbar.Scroll
        ' A bar value of 50 is sigma 0.50, meaning half the RGB mix and half the AGB mix.
        Label23.Text = "Sigma = " & Format(SIGMAbar.Value / 100, "0.00")
        intvai = False
        If sigmalocation = True And sigmavai = True Then
            Call Sigma_val()
            ' Rounded to whole lamp units so the bars and commands agree; for example, int_val 0.5
            ' and a level of 6000 give 3000.
            R_val = CSng(Format(int_val * R_val, "0000"))
            A_val = CSng(Format(int_val * A_val, "0000"))
            G_val = CSng(Format(int_val * G_val, "0000"))
            B_val = CSng(Format(int_val * B_val, "0000"))
            Call Colour_val()
            REDbar.Value = R_val
            AMBERbar.Value = A_val
            GREENbar.Value = G_val
            BLUEbar.Value = B_val
            Call Writevalues()
        End If
        ' After an unreachable chart pick, sigmalocation stays True with sigmavai False, so this
        ' branch is skipped too.
        If sigmalocation = False And sigmavai = False Then
            Call Colourvalues()
        End If
    End Sub

    ''' <summary>
    ''' Computes levels for the CCTbar temperature with zero Duv. It finds the target x, y, solves
    ''' the RGB and AGB mixes, brings their Y to that of Fluxset's 2000 K mix, blends them by sigma
    ''' and scales by flux relative to Rnorm. It then updates the labels and bars and sends the
    ''' command.
    ''' </summary>
    Private Sub Colourvalues()
        If elip = True Then
            PictureBox1.Refresh()
            elip = False
        End If
        CCT = CCTbar.Value
        Label18.Text = "CCT = " & Format(CCTbar.Value, "0000")
        Label23.Text = "Sigma = " & Format(SIGMAbar.Value / 100, "0.00")
        Label24.Text = "Flux = " & Format(INTbar.Value / 100, "0 %")
        Label49.Text = "Duv = 0.000"
        Dim a1 As Double
        Dim b1 As Double
        ' a1 and b1 are functions of CCT that feed the standard u, v to x, y conversion on the
        ' next two lines; Fluxset and picout use the same pair of expressions.
        a1 = 0.46814 * Math.Pow(2.718282, -CCT / 907.9) + 0.13542 * Math.Pow(2.718282, (-CCT / 2826)) + 0.18649
        b1 = 0.58889 - 0.000025948 * CCT + 0.0000000009889899 * Math.Pow(CCT, 2) + 0.00000000000001261 * Math.Pow(CCT, 3)
        xcor = 9 * a1 / (6 * a1 - 16 * b1 + 12)
        ycor = 4 * b1 / (6 * a1 - 16 * b1 + 12)
        Label16.Text = "x = " & Format(xcor, "0.0000")
        Label17.Text = "y = " & Format(ycor, "0.0000")

        ' Solves for weights R, G, B with R+G+B = 1 whose mix has chromaticity (xcor, ycor). The x
        ' condition gives B = R*kr + G*KG, and the y condition gives a second expression for B.
        ' Equating the two gives the ratio BR = G/R, and the sum of 1 fixes R. A zero divisor here
        ' gives infinite or NaN weights.
        kr = (xcor * RRR - RX) / (BX - xcor * BBB)
        KG = (xcor * GGG - GX) / (BX - xcor * BBB)
        BR1 = (ycor * RRR - RY) / (BY - ycor * BBB) - kr
        BR2 = KG - (ycor * GGG - GY) / (BY - ycor * BBB)
        BR = BR1 / BR2
        R = 1 / (1 + BR + kr + KG * BR)
        G = R * BR
        B = R * kr + G * KG
        ' Same solve with amber in place of red; green and blue keep the same coefficients, so KGA
        ' equals KG.
        ka = (xcor * AAA - AX) / (BX - xcor * BBB)
        KGA = (xcor * GGG - GX) / (BX - xcor * BBB)
        BRA1 = (ycor * AAA - AY) / (BY - ycor * BBB) - ka
        BRA2 = KGA - (ycor * GGG - GY) / (BY - ycor * BBB)
        BRA = BRA1 / BRA2
        A = 1 / (1 + BRA + ka + KGA * BRA)
        GA = A * BRA
        BA = A * ka + GA * KGA
        ' Weights are converted to lamp units and rounded, so 0.4 becomes 4000.
        R = CDbl(Format(R * 10000, "0000"))
        G = CDbl(Format(G * 10000, "0000"))
        B = CDbl(Format(B * 10000, "0000"))
        A = CDbl(Format(A * 10000, "0000"))
        GA = CDbl(Format(GA * 10000, "0000"))
        BA = CDbl(Format(BA * 10000, "0000"))
        ' The Y of each mix is computed so that the sigma blend combines equal luminances.
        YR = R * RY + G * GY + B * BY
        YA = A * AY + GA * GY + BA * BY
        ' Must follow the solves above: Fluxset overwrites kr, KG and the other shared ratios, but
        ' it also sets the Rnorm and YRL read below.
        Call Fluxset()
        ' Each mix is scaled to the Y of the 2000 K mix and weighted by sigma (bar value / 100) or
        ' by 1 - sigma; green and blue take shares from both mixes.
        R_val = (SIGMAbar.Value / 100 * R * (YRL / YR))
        A_val = ((1 - SIGMAbar.Value / 100) * A * (YRL / YA))
        G_val = (SIGMAbar.Value / 100 * G * (YRL / YR)) + ((1 - SIGMAbar.Value / 100) * GA * (YRL / YA))
        B_val = (SIGMAbar.Value / 100 * B * (YRL / YR)) + ((1 - SIGMAbar.Value / 100) * BA * (YRL / YA))
        ' Example: at 2000 K, sigma 1 and flux 100, R equals Rnorm and YR equals YRL, so red
        ' becomes 9999.
        R_val = CSng(Format(INTbar.Value / 100 * 9999 * R_val / Rnorm, "0000"))
        A_val = CSng(Format(INTbar.Value / 100 * 9999 * A_val / Rnorm, "0000"))
        G_val = CSng(Format(INTbar.Value / 100 * 9999 * G_val / Rnorm, "0000"))
        B_val = CSng(Format(INTbar.Value / 100 * 9999 * B_val / Rnorm, "0000"))
        Call Colour_val()
        REDbar.Value = R_val
        AMBERbar.Value = A_val
        GREENbar.Value = G_val
        BLUEbar.Value = B_val
        Call Writevalues()

    End Sub

    ''' <summary>
    ''' Solves the RGB mix at a fixed 2000 K in the same way as Colourvalues and keeps its red level
    ''' as Rnorm and its Y as YRL, the reference for Colourvalues' scaling.
    ''' </summary>
    Private Sub Fluxset()

        lowCCT = 2000
        Dim AL, BL, BAL, GL, GAL, RL As Double
        Dim a1 As Double
        Dim b1 As Double
        a1 = 0.46814 * Math.Pow(2.718282, -lowCCT / 907.9) + 0.13542 * Math.Pow(2.718282, (-lowCCT / 2826)) + 0.18649
        b1 = 0.58889 - 0.000025948 * lowCCT + 0.0000000009889899 * Math.Pow(lowCCT, 2) + 0.00000000000001261 * Math.Pow(lowCCT, 3)
        xcorL = 9 * a1 / (6 * a1 - 16 * b1 + 12)
        ycorL = 4 * b1 / (6 * a1 - 16 * b1 + 12)

        kr = (xcorL * RRR - RX) / (BX - xcorL * BBB)
        KG = (xcorL * GGG - GX) / (BX - xcorL * BBB)
        BR1 = (ycorL * RRR - RY) / (BY - ycorL * BBB) - kr
        BR2 = KG - (ycorL * GGG - GY) / (BY - ycorL * BBB)
        BR = BR1 / BR2
        RL = 1 / (1 + BR + kr + KG * BR)
        GL = RL * BR
        BL = RL * kr + GL * KG
        ka = (xcorL * AAA - AX) / (BX - xcorL * BBB)
        KGA = (xcorL * GGG - GX) / (BX - xcorL * BBB)
        BRA1 = (ycorL * AAA - AY) / (BY - ycorL * BBB) - ka
        BRA2 = KGA - (ycorL * GGG - GY) / (BY - ycorL * BBB)
        BRA = BRA1 / BRA2
        AL = 1 / (1 + BRA + ka + KGA * BRA)
        GAL = AL * BRA
        BAL = AL * ka + GAL * KGA
        ' Rounded the same way as in Colourvalues, so at 2000 K both give identical Y and the
        ' ratio YRL / YR is exactly 1.
        RL = CDbl(Format(RL * 10000, "0000"))
        GL = CDbl(Format(GL * 10000, "0000"))
        BL = CDbl(Format(BL * 10000, "0000"))
        Rnorm = RL
        AL = CDbl(Format(AL * 10000, "0000"))
        GAL = CDbl(Format(GAL * 10000, "0000"))
        BAL = CDbl(Format(BAL * 10000, "0000"))
        YRL = RL * RY + GL * GY + BL * BY
    End Sub

    ''' <summary>
    ''' Re-reads the temperature, taken as two characters from position 7 of the reply, and restarts
    ''' Timer1 so the value stays shown until the next tick.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            SerialPort1.DiscardOutBuffer()
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(":0102" & vbCrLf)
            incoming = SerialPort1.ReadLine()
            Label25.Text = "T = " & Mid(incoming, 7, 2) & " C"
            Timer1.Start()
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    ''' <summary>
    ''' Connecting becomes possible only once a port is chosen.
    ''' </summary>
    Private Sub PortComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortComboBox.SelectedIndexChanged
        Initbutton.Enabled = True
    End Sub

    ''' <summary>
    ''' Holding the mouse on the chart runs Timer2, whose ticks call picout again and again, so
    ''' dragging updates the colour continuously.
    ''' </summary>
    Private Sub PictureBox1_mouseup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseUp
        Timer2.Stop()
    End Sub

    Private Sub PictureBox1_mousedown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseDown
        Timer2.Start()
    End Sub

    ''' <summary>
    ''' Turns the cursor position on PictureBox1 into a target: horizontal position gives CCT,
    ''' vertical position gives a Duv offset. It moves that distance from the CCT point along a line
    ''' in u, v, converts to x, y, solves the RGB and AGB mixes, equalises their Y, blends them by
    ''' sigma and flux and sends them. If any weight is negative it sends all zeros instead.
    ''' </summary>
    Private Sub picout()
        Dim a1 As Double
        Dim b1 As Double
        Dim c As Double
        Dim d As Double

        sigmalocation = True
        ' Cursor position in PictureBox1 client coordinates; it can fall outside the box while
        ' dragging.
        cpos = PictureBox1.PointToClient(Cursor.Position)
        Dim localpoint As Point = CType(PictureBox1.Size, Point)

        Dim form_graphics As System.Drawing.Graphics
        Dim Pen As New System.Drawing.Pen(Color.Black, 2)

        ' Refresh erases the previous marker before the new one is drawn, and elip lets other
        ' paths erase it later.
        PictureBox1.Refresh()
        elip = True
        form_graphics = PictureBox1.CreateGraphics()

        form_graphics.DrawEllipse(Pen, cpos.X - 5, cpos.Y - 5, 10, 10)
        form_graphics.Dispose()
        Pen.Dispose()

        'FOR TESTING 
        Label16.Text = cpos.X / (localpoint.X - 1)
        Label17.Text = -(2 / localpoint.Y) * (cpos.Y - localpoint.Y / 2)
        ' Since 1e6 / cct1 = CCTMIR + 500, the x axis is linear in reciprocal temperature: the
        ' left edge gives 2000 K, x = width - 1 gives 10000 K and the middle gives about 3333 K.
        CCTMIR = -(cpos.X / (localpoint.X - 1)) * 400 'Orginal ok 400
        cct1 = 2000000000 / (CCTMIR * 2000 + 1000000) 'ok
        ' The top edge gives +UV_dev, the bottom -UV_dev and the centre 0; positions beyond the
        ' edges are clamped.
        CCT_dev = -(2 / localpoint.Y) * (cpos.Y - localpoint.Y / 2) * UV_dev 'ok
        If (CCT_dev < -UV_dev) Then 'ok
            CCT_dev = -UV_dev
        End If
        If (CCT_dev > UV_dev) Then 'ok
            CCT_dev = UV_dev
        End If

        ucor = 0.46814 * Math.Pow(2.718282, -cct1 / 907.9) + 0.13542 * Math.Pow(2.718282, -cct1 / 2826) + 0.18649
        vcor = 0.58889 - 0.000025948 * cct1 + 0.0000000009889899 * Math.Pow(cct1, 2) + 0.00000000000001261 * Math.Pow(cct1, 3)
        ' The line through (ucor, vcor) has slope a1 = -1/v_is and intercept c. Substituting v =
        ' a1*u + c into the squared distance to (ucor, vcor), set equal to CCT_dev squared, gives
        ' d*u^2 + b1*u + constant = 0.
        v_is = 364.582476 * Math.Pow(2.718282, (-25.901 * ucor))
        a1 = -1 / v_is
        c = (vcor + ucor / v_is)
        d = 1 + Math.Pow(a1, 2)
        b1 = 2 * (a1 * c - vcor * a1 - ucor)

        Dim d1 As Double

        Dim c1 As Double

        ' A positive offset takes the root with the smaller u and a negative one the larger; at
        ' zero both roots equal ucor. d1 and c1 are the u and v of the target point.
        If CCT_dev >= 0 Then
            d1 = (-b1 - Math.Pow((Math.Pow(b1, 2) - 4 * d * (Math.Pow(c, 2) + Math.Pow(vcor, 2) + Math.Pow(ucor, 2) - 2 * vcor * c - Math.Pow(CCT_dev, 2))), 0.5)) / (2 * d)

            c1 = a1 * d1 + c
        Else
            d1 = (-b1 + Math.Pow((Math.Pow(b1, 2) - 4 * d * (Math.Pow(c, 2) + Math.Pow(vcor, 2) + Math.Pow(ucor, 2) - 2 * vcor * c - Math.Pow(CCT_dev, 2))), 0.5)) / (2 * d)

            c1 = a1 * d1 + c
        End If
        Dim xcorP As Double = 9 * d1 / (6 * d1 - 16 * c1 + 12)
        Dim ycorP As Double = 4 * c1 / (6 * d1 - 16 * c1 + 12)
        Label16.Text = "x = " & Format(xcorP, "0.0000")
        Label17.Text = "y = " & Format(ycorP, "0.0000")

        ' Same mix solve as in Colourvalues, but at xcorP, ycorP and without rounding, with the
        ' weights scaled by 9999.
        kr = (xcorP * RRR - RX) / (BX - xcorP * BBB)
        KG = (xcorP * GGG - GX) / (BX - xcorP * BBB)
        BR1 = (ycorP * RRR - RY) / (BY - ycorP * BBB) - kr
        BR2 = KG - (ycorP * GGG - GY) / (BY - ycorP * BBB)
        BR = BR1 / BR2
        R = 1 / (1 + BR + kr + KG * BR)
        G = R * BR
        B = R * kr + G * KG
        ka = (xcorP * AAA - AX) / (BX - xcorP * BBB)
        KGA = (xcorP * GGG - GX) / (BX - xcorP * BBB)
        BRA1 = (ycorP * AAA - AY) / (BY - ycorP * BBB) - ka
        BRA2 = KGA - (ycorP * GGG - GY) / (BY - ycorP * BBB)
        BRA = BRA1 / BRA2
        A = 1 / (1 + BRA + ka + KGA * BRA)
        GA = A * BRA
        BA = A * ka + GA * KGA
        R *= 9999
        G *= 9999
        B *= 9999
        A *= 9999
        GA *= 9999
        BA *= 9999

        YR = R * RY + G * GY + B * BY
        YA = A * AY + GA * GY + BA * BY
        ' Scales the AGB mix to the Y of the RGB mix, so the blend in Sigma_val combines equal
        ' luminances.
        A = A * (YR / YA)
        GA = GA * (YR / YA)
        BA = BA * (YR / YA)

        ' Sigma_val reads these R, G, B, A, GA, BA values, and later INTbar and SIGMAbar moves
        ' reuse them while sigmalocation is True.
        Call Sigma_val()
        R_val = (INTbar.Value / 100) * R_val
        A_val = (INTbar.Value / 100) * A_val
        G_val = (INTbar.Value / 100) * G_val
        B_val = (INTbar.Value / 100) * B_val

        ' Clamped after the mix is computed, so this only bounds the displayed CCT and the CCTbar
        ' value.
        If cct1 > 10000 Then
            cct1 = 10000
        ElseIf cct1 < 2000 Then
            cct1 = 2000
        End If

        ' A negative weight means that mix cannot reach the target. The lamp gets zeros, the
        ' marker is erased, dragging stops, and sigmavai blocks later INTbar and SIGMAbar
        ' re-blends.
        If (A < 0) Or (GA < 0) Or (BA < 0) Or (R < 0) Or (G < 0) Or (B < 0) Then
            REDbar.Value = 0
            AMBERbar.Value = 0
            GREENbar.Value = 0
            BLUEbar.Value = 0
            Label9.Text = Format(0, "#0.0%")
            Label10.Text = Format(0, "#0.0%")
            Label11.Text = Format(0, "#0.0%")
            Label12.Text = Format(0, "#0.0%")
            PictureBox1.Refresh()
            Timer2.Stop()
            Try
                SerialPort1.Write(":0104 0000 0000 0000 0000" & vbCrLf)
                SerialPort1.DiscardInBuffer()
                SerialPort1.DiscardOutBuffer()
            Catch ex As Exception
                Call Disconnect()
                MsgBox("Range is limited")
            End Try
            sigmavai = False
        Else
            Label18.Text = "CCT = " & Format(cct1, "0000")
            CCTbar.Value = cct1
            Label23.Text = "Sigma = " & Format(SIGMAbar.Value / 100, "0.00")
            Label49.Text = "Duv = " & Format(CCT_dev, "0.000")
            Label24.Text = "Flux = " & Format(INTbar.Value / 100, "0 %")
            ' The levels are sent first, then the bars move to them rounded to whole units.
            Call Colour_val()
            Call Writevalues()
            REDbar.Value = CInt(Format(R_val, "0000"))
            AMBERbar.Value = CInt(Format(A_val, "0000"))
            GREENbar.Value = CInt(Format(G_val, "0000"))
            BLUEbar.Value = CInt(Format(B_val, "0000"))
            sigmavai = True
        End If
    End Sub


    ''' <summary>
    ''' Marks the temperature reading as stale on each tick; only connecting or Button1 refreshes
    ''' it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label25.Text = "T = ?"
    End Sub

    ''' <summary>
    ''' Sends all four levels in one command in R, G, B, A order, such as ":0104 9999 0120 0300
    ''' 0000". Any write failure, such as on a closed port, disconnects.
    ''' </summary>
    Private Sub Writevalues()
        Try
            SerialPort1.Write(":0104" & Format(R_val, " 0000") & Format(G_val, " 0000") & Format(B_val, " 0000") & Format(A_val, " 0000") & vbCrLf)
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the unconnected state after any failure or a Disconnect click. It clears ready,
    ''' erases the chart marker, closes the port, disables the level controls and blanks every
    ''' reading.
    ''' </summary>
    Public Sub Disconnect()
        ready = False
        Initbutton.Text = "Connect"
        If elip = True Then
            PictureBox1.Refresh()
            elip = False
        End If
        SerialPort1.Close()
        PortComboBox.Enabled = True
        ToolStripStatusLabel1.Text = "LUME-20R lamp is disconnected"
        StatusStrip1.BackColor = Color.Red
        Label23.Text = "Sigma = N/A"
        Label24.Text = "Flux = N/A"
        Label49.Text = "Duv = N/A"
        Label16.Text = "x = N/A"
        Label17.Text = "y = N/A"
        Label9.Text = "N/A"
        Label10.Text = "N/A"
        Label11.Text = "N/A"
        Label12.Text = "N/A"
        Button1.Enabled = False
        REDbar.Enabled = False
        AMBERbar.Enabled = False
        GREENbar.Enabled = False
        BLUEbar.Enabled = False
        CCTbar.Enabled = False
        SIGMAbar.Enabled = False
        INTbar.Enabled = False
        Label2.Text = "N/A"
        Label3.Text = "N/A"
        Label14.Text = "N/A"
        Label38.Text = "N/A"
        Label39.Text = "N/A"
        Label40.Text = "N/A"
        Label42.Text = "N/A"
        Label43.Text = "N/A"
        Label44.Text = "N/A"
        Label34.Text = "N/A"
        Label35.Text = "N/A"
        Label36.Text = "N/A"
        Label25.Text = "T = N/A"
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Shows each level as a percentage of 10000, so 9999 shows as 100.0%.
    ''' </summary>
    Private Sub Colour_val()
        Label9.Text = Format(R_val / 10000, "#0.0%")
        Label10.Text = Format(A_val / 10000, "#0.0%")
        Label11.Text = Format(G_val / 10000, "#0.0%")
        Label12.Text = Format(B_val / 10000, "#0.0%")
    End Sub

    ''' <summary>
    ''' Captures the four bar values as the base that INTbar scales in manual mode.
    ''' </summary>
    Private Sub Bar_val()
        R_val = REDbar.Value
        A_val = AMBERbar.Value
        G_val = GREENbar.Value
        B_val = BLUEbar.Value
    End Sub

    ' Blends the RGB mix (R, G, B) and the AGB mix (A, GA, BA) of the last chart pick by sigma.
    Private Sub Sigma_val()
        ' Sigma is SIGMAbar.Value / 100: sigma 1 gives the pure RGB mix and 0 the pure AGB mix,
        ' while green and blue add both mixes' shares.
        R_val = SIGMAbar.Value / 100 * R
        A_val = (1 - SIGMAbar.Value / 100) * A
        G_val = SIGMAbar.Value / 100 * G + (1 - SIGMAbar.Value / 100) * GA
        B_val = SIGMAbar.Value / 100 * B + (1 - SIGMAbar.Value / 100) * BA
    End Sub

    ''' <summary>
    ''' Picks are skipped while the port is closed; clearing intvai makes a later INTbar move
    ''' rescale the chart pick rather than the manual levels.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If SerialPort1.IsOpen = True Then
            intvai = False
            Call picout()
        End If
    End Sub

    Private Sub PictureBox1_mouseup(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

    End Sub
    Private Sub PictureBox1_mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

    End Sub

    ''' <summary>
    ''' Asks the lamp to store its current values in EEPROM; no reply is read.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            SerialPort1.DiscardOutBuffer()
            SerialPort1.DiscardInBuffer()
            SerialPort1.Write(":0109" & vbCrLf)
            MsgBox("Values are written in EEPROM")
        Catch ex As Exception
            Call Disconnect()
            MsgBox("Range is limited")
        End Try
    End Sub

    Delegate Sub setTextCallBack(ByVal [text] As String)
End Class
