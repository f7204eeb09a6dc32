' Stand-in for the serial flow or pressure meter that LxTerm talks to, which can't be had here.
' It answers on one end of a virtual serial line: Device.exe PORT [TYPE], TYPE two digits,
' default 13. Every command it takes is written to standard output.
Imports System.Globalization
Imports System.IO.Ports
Imports System.Text.RegularExpressions

Module Program

    ' Settings as the device letters them, and the command letter that sets each one.
    Private ReadOnly Settings As New Dictionary(Of String, Integer) From {{"E", 1}, {"D", 4}, {"N", 1}, {"K", 1}, {"A", 0}, {"R", 0}}
    Private ReadOnly CommandLetters As New Dictionary(Of Char, String) From {{"e"c, "E"}, {"d"c, "D"}, {"b"c, "N"}, {"a"c, "K"}, {"o"c, "A"}, {"r"c, "R"}}
    Private ReadOnly FlowUnits As String() = {"ml/min", "l/h", "cm3/min", "cm3/sec", "mm3/sec"}
    Private ReadOnly PressureUnits As String() = {"mbar", "kPa", "PSI", "Torr", "inHg"}
    Private ReadOnly Clock As Stopwatch = Stopwatch.StartNew()
    Private DeviceType As Integer = 13
    Private Zero As Double
    Private Port As SerialPort

    Sub Main(ByVal args As String())
        If args.Length > 1 Then DeviceType = CInt(args(1))
        Port = New SerialPort(args(0), 9600, Parity.None, 8, StopBits.Two)
        Port.Open()
        Log("ready on " & args(0) & ", type " & DeviceType)
        Dim received As String = ""
        Dim lastValue As Long = 0
        Do
            While Port.BytesToRead > 0
                received = Take(received & ChrW(Port.ReadByte()))
            End While
            ' Values stream in output modes 1 to 3, the first one a second after the mode's reply.
            If Settings("A") = 0 Then
                lastValue = Clock.ElapsedMilliseconds
            ElseIf Clock.ElapsedMilliseconds - lastValue >= 1000 Then
                lastValue = Clock.ElapsedMilliseconds
                SendValue()
            End If
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Carries out a complete command and returns what may still grow into one. A character that
    ' starts no command is logged as typed.
    Private Function Take(ByVal text As String) As String
        If text = "" OrElse Regex.IsMatch(text, "^(\$Z?|A|\*[edbaor]?)$") Then Return text
        If Not Regex.IsMatch(text, "^(\$Z;|AT|q|Z|\r|\*z|\*[edbaor]\d)$") Then
            Log("typed " & text(0))
            Dim rest As String = ""
            For Each c As Char In text.Substring(1)
                rest = Take(rest & c)
            Next
            Return rest
        End If
        Log(If(text = vbCr, "CR", text))
        If text = "$Z;" Then
            Dim block As String = "{"
            For Each setting In Settings
                block &= setting.Key & setting.Value
            Next
            Send(block & "T" & DeviceType.ToString("00") & "}")
        ElseIf text = "Z" Then
            Zero = Measure()
        ElseIf text = "*z" Then
            SendValue()
        ElseIf text.StartsWith("*") Then
            Dim letter As String = CommandLetters(text(1))
            Settings(letter) = Val(text(2))
            Send("[" & letter & text(2) & "]")
        End If
        Return ""
    End Function

    ' The raw reading drifts slowly over time.
    Private Function Measure() As Double
        Return 50 + 10 * Math.Sin(Clock.ElapsedMilliseconds / 5000.0)
    End Function

    Private Sub SendValue()
        Dim flow As Boolean = DeviceType < 16
        Dim units As String() = If(flow, FlowUnits, PressureUnits)
        Dim e As Integer = Settings("E")
        Dim unit As String = If(e >= 1 AndAlso e <= units.Length, units(e - 1), "?")
        Send(If(flow, "Volumenstrom", "Differenzdruck") & ": " & (Measure() - Zero).ToString("0.000", CultureInfo.InvariantCulture) & " " & unit & ";" & vbCrLf)
    End Sub

    Private Sub Send(ByVal text As String)
        Port.Write(text)
        Log("sent " & text.TrimEnd())
    End Sub

    Private Sub Log(ByVal text As String)
        Console.WriteLine(Date.Now.ToString("HH:mm:ss.fff") & " " & text)
    End Sub

End Module
