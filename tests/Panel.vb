<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Opens Form1 as the program does and works it as a user would, with the lamp stand-in
' (stubs/cable.sh) on the other end of the cable; reads what the lamp printed that it received.
Module Panel

    Public Const LampPort As String = "/dev/ttyUSB20"
    Public Const LampLog As String = "/tmp/lume-lamp.log"

    Function Open() As Form1
        ' At the screen's corner, so the whole chart lies on the screen wherever the window
        ' manager would have put the form.
        Dim form As New Form1 With {.StartPosition = FormStartPosition.Manual, .Location = Point.Empty}
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Function Connect() As Form1
        Dim form As Form1 = Open()
        form.PortComboBox.SelectedItem = LampPort
        form.Initbutton.PerformClick()
        Return form
    End Function

    ' Raises a control's event the way a user's action does, e.g. Raise(bar, "OnScroll").
    Sub Raise(control As Control, method As String, Optional e As EventArgs = Nothing)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    Sub Slide(bar As TrackBar, value As Integer)
        bar.Value = value
        Raise(bar, "OnScroll")
    End Sub

    ' Presses the mouse button on the chart at (x, y) of PictureBox1.
    Sub PressOnChart(form As Form1, x As Integer, y As Integer)
        Cursor.Position = form.PictureBox1.PointToScreen(New Point(x, y))
        Raise(form.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Sub ReleaseOnChart(form As Form1)
        Raise(form.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ' Runs the action, lets the form work until the lamp prints the next command it received,
    ' and returns that command.
    Function LampGets(action As Action) As String
        Dim before As Integer = IO.File.ReadAllLines(LampLog).Length
        action()
        Dim until As Date = Now.AddSeconds(5)
        Do While Now < until
            Application.DoEvents()
            Dim lines() As String = IO.File.ReadAllLines(LampLog)
            If lines.Length > before Then Return lines(before).Split({"  "}, StringSplitOptions.None)(0)
            Threading.Thread.Sleep(20)
        Loop
        Return Nothing
    End Function

    ' Runs the action, closes the message box that it shows, and returns the message.
    Function MessageOf(action As Action) As String
        Dim message As String = Nothing
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    If TypeOf box IsNot Form1 Then
                        message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                        box.Close()
                        closer.Stop()
                        Exit For
                    End If
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return message
    End Function
End Module
