' Stand-in for the LUME-20R lamp, a device that is not here. It answers the commands that Form1
' sends on the lamp's end of the virtual cable (stubs/cable.sh), with the temperature and the
' calibration (X, Y and Z of each channel) from lamp.txt, and prints each command it takes with
' the four channel levels after it: Lamp.exe <port> <data file>.
Module Lamp

    Sub Main(ByVal args() As String)
        Dim data As New Collections.Generic.Dictionary(Of String, String())
        For Each line As String In IO.File.ReadAllLines(args(1))
            Dim fields() As String = line.Split(" "c)
            data(fields(0)) = fields
        Next
        ' Levels of red, green, blue and amber, as :0104 sends them.
        Dim levels() As String = {"0000", "0000", "0000", "0000"}
        Dim port As New IO.Ports.SerialPort(args(0), 115200)
        port.NewLine = vbCrLf
        port.Open()
        Console.WriteLine("LUME-20R lamp stand-in on " & args(0))
        Do
            Dim command As String = port.ReadLine()
            Dim reply As String = Nothing
            Select Case Left(command, 5)
                Case ":0101"
                    reply = ":0101 04"
                Case ":0102"
                    reply = ":0102 " & data("temperature")(1)
                Case ":0103"
                    ' X, Y and Z in thousandths, at positions 12, 20 and 28 of the reply.
                    Dim xyz() As String = data(Mid(command, 7, 2))
                    reply = command & " X=" & Format(CDbl(xyz(1)) * 1000, "00000") & " Y=" & Format(CDbl(xyz(2)) * 1000, "00000") & " Z=" & Format(CDbl(xyz(3)) * 1000, "00000")
                Case ":0104"
                    levels = Mid(command, 7).Split(" "c)
                Case ":0105"
                    levels(CInt(Mid(command, 7, 2)) - 1) = Mid(command, 10)
            End Select
            ' Printed before the reply, so that a reader of the print sees it when Form1 has read
            ' the reply.
            Console.WriteLine(command & "  red " & levels(0) & " green " & levels(1) & " blue " & levels(2) & " amber " & levels(3))
            If reply IsNot Nothing Then port.WriteLine(reply)
        Loop
    End Sub
End Module
