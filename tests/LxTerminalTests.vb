Imports System.IO.Ports
Imports Xunit

' The COM list.
Public Class PortListTests

    <Fact>
    Public Sub LoadListsTheSerialPorts()
        Using t As New Terminal()
            ' The combo box must hold exactly the names SerialPort.GetPortNames returns, in the
            ' same order, so loading fills the list from that call and adds nothing else.
            Assert.Equal(SerialPort.GetPortNames(), t.Form.ComboBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ComScanListsThePortsAgain()
        Using t As New Terminal()
            ' No port has this name, so the assertion after the click holds only if Button5
            ' empties the list before it refills it.
            t.Form.ComboBox1.Items.Add("gone")
            t.Form.Button5.PerformClick()
            Assert.Equal(SerialPort.GetPortNames(), t.Form.ComboBox1.Items.Cast(Of String)())
        End Using
    End Sub

End Class

' Starting a port and what the device sends back.
Public Class ReceiveTests

    <Theory>
    <InlineData("13", "LFT3", "ml/min", True, True, False)>
    <InlineData("16", "LDT1", "mbar", False, True, False)>
    <InlineData("18", "LDT3", "mbar", False, False, True)>
    Public Sub SettingsBlockFillsTheBoxesAndSwitchesTheLayout(ByVal type As String, ByVal layout As String, ByVal unit As String, ByVal norm As Boolean, ByVal resolution As Boolean, ByVal range As Boolean)
        ' The given type reaches the device process, which closes its settings block with T and
        ' these same two digits.
        Using t As New Terminal(type)
            t.Start()
            Dim f As WindowsApplication1.LxTerminal = t.Form
            ' These settings must match the device end, which opens at 9600 baud, no parity, 8
            ' data bits and two stop bits.
            Assert.Equal({9600, 8}, {f.SerialPort1.BaudRate, f.SerialPort1.DataBits})
            Assert.Equal({Parity.None, StopBits.Two, Handshake.None}, New Object() {f.SerialPort1.Parity, f.SerialPort1.StopBits, f.SerialPort1.Handshake})
            ' Start must send AT before $Z;, and the device logs each command on its own line, so
            ' [\s\S]* allows anything in between.
            Assert.Matches("AT[\s\S]*\$Z;", t.DeviceLog)
            ' The device answers $Z; with its settings in their fixed order, then T and the type,
            ' for example {E1D4N1K1A0R0T13} for type 13; the box shows this text unchanged.
            Assert.Equal("{E1D4N1K1A0R0T" & type & "}", f.TextBox1.Text)
            ' The caret must end up after the last character received.
            Assert.Equal(f.TextBox1.Text.Length, f.TextBox1.SelectionStart)
            Assert.Equal(layout, f.Label9.Text)
            ' E1 picks the first unit, which is ml/min for flow types below 16 and mbar for the
            ' rest; D4 reads "D = 4" and A0 reads Steuerzeichen.
            Assert.Equal({unit, "D = 4", "Steuerzeichen"}, {f.TextBox2.Text, f.TextBox3.Text, f.TextBox6.Text})
            ' Each type shows its own extra boxes: 13 shows norm and resolution, 16 shows only
            ' resolution, and 18 shows only the range box with its combo box.
            Assert.Equal({norm, resolution, range, range}, {f.TextBox4.Visible, f.TextBox5.Visible, f.TextBox7.Visible, f.ComboBox8.Visible})
            If norm Then Assert.Equal("DIN 1343", f.TextBox4.Text)
            If resolution Then Assert.Equal("Niedrige Auflösung", f.TextBox5.Text)
            If range Then Assert.Equal("Automatisch", f.TextBox7.Text)
            ' A supported type must not raise any message box.
            Assert.Empty(t.Messages)
        End Using
    End Sub

    <Theory>
    <InlineData("15", "Dieses Gerät wird noch nicht unterstützt, Informationen unter welnenix.de")>
    <InlineData("20", "Gerät wird nicht unterstützt, kostenloses Update unter welnenix.de")>
    <InlineData("09", "Parameter auslesen fehlgeschlagen")>
    Public Sub UnknownTypeShowsItsMessageAndKeepsTheLayout(ByVal type As String, ByVal message As String)
        Using t As New Terminal(type)
            t.Start()
            ' Each unsupported type gives exactly one message, and the form keeps its TYP label
            ' with TextBox3 hidden.
            Assert.Equal({message}, t.Messages)
            Assert.Equal("TYP", t.Form.Label9.Text)
            Assert.False(t.Form.TextBox3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub OneSettingReplyChangesOnlyItsBox()
        Using t As New Terminal("13")
            t.Start()
            ' Index 4 sends *d5, and the device sets D to the digit and replies [D5].
            t.Form.ComboBox3.SelectedIndex = 4
            ' The reply comes back asynchronously, so the test polls for the box instead of
            ' checking at once.
            Assert.True(Terminal.WaitFor(Function() t.Form.TextBox3.Text = "D = 5"))
            Assert.Contains("*d5", t.DeviceLog)
            ' A single reply changes only its own box, and the values taken from the settings
            ' block stay.
            Assert.Equal({"ml/min", "DIN 1343", "Steuerzeichen", "LFT3"}, {t.Form.TextBox2.Text, t.Form.TextBox4.Text, t.Form.TextBox6.Text, t.Form.Label9.Text})
            ' A second reply leaves the block's "}" in the tail but its "{" out of it.
            t.Form.ComboBox4.SelectedIndex = 1
            ' The second reply must still be parsed, although the received text still holds the
            ' earlier block's closing brace.
            Assert.True(Terminal.WaitFor(Function() t.Form.TextBox4.Text = "DIN 102"))
            ' Values from both the block and the first reply must survive the second reply.
            Assert.Equal({"ml/min", "D = 5", "Niedrige Auflösung", "Steuerzeichen"}, {t.Form.TextBox2.Text, t.Form.TextBox3.Text, t.Form.TextBox5.Text, t.Form.TextBox6.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ValueLineReachesTheDisplay()
        Using t As New Terminal("18")
            t.Start()
            ' Button7 sends *z, and the device answers with one value line right away.
            t.Form.Button7.PerformClick()
            ' Type 18 measures pressure, so the line reads like "Differenzdruck: 52.345 mbar;" and
            ' only the number may land in RichTextBox1.
            Assert.True(Terminal.WaitFor(Function() IsNumeric(t.Form.RichTextBox1.Text)))
            Assert.Equal("mbar", t.Form.RichTextBox2.Text)
            ' The trimmed display must equal the device's number, which has three decimals in
            ' invariant culture.
            Assert.Contains("Differenzdruck: " & t.Form.RichTextBox1.Text.Trim() & " mbar;", t.DeviceLog)
        End Using
    End Sub

    <Fact>
    Public Sub StopAndClosingCloseThePort()
        Using t As New Terminal("13")
            t.Start()
            ' Stopping closes the port synchronously, so no wait is needed before the check.
            t.Form.Button2.PerformClick()
            Assert.False(t.Form.SerialPort1.IsOpen)
            ' After a stop, the same port can be opened again.
            t.Start()
            Assert.True(t.Form.SerialPort1.IsOpen)
            ' Closing the form closes the port and clears the received text.
            t.Form.Close()
            Assert.False(t.Form.SerialPort1.IsOpen)
            Assert.Equal("", t.Form.TextBox1.Text)
        End Using
    End Sub

End Class

' What the program sends.
Public Class SendTests

    <Fact>
    Public Sub IndexListSendsItsIndexAndTheReplyShows()
        Using t As New Terminal("13")
            t.Start()
            ' Index 1 sends *o1, and the device replies [A1], shown as "Stream voll"; in this mode
            ' Button7 is hidden and a value arrives about a second later without any request.
            t.Form.ComboBox6.SelectedIndex = 1
            Assert.True(Terminal.WaitFor(Function() t.Form.TextBox6.Text = "Stream voll"))
            Assert.Contains("*o1", t.DeviceLog)
            Assert.False(t.Form.Button7.Visible)
            Assert.True(Terminal.WaitFor(Function() IsNumeric(t.Form.RichTextBox1.Text)))
        End Using
    End Sub

    <Fact>
    Public Sub DeviceCommandButtonsSendTheirCommands()
        Using t As New Terminal("13")
            t.Start()
            t.Form.Button3.PerformClick()
            t.Form.Button6.PerformClick()
            t.Form.Button7.PerformClick()
            t.Form.Button8.PerformClick()
            ' *z is the last of the four commands, so once it is logged the earlier ones have
            ' reached the device as well.
            Assert.True(Terminal.WaitFor(Function() t.DeviceLog.Contains("*z")))
            ' The expected order is the $Z; from Start, then Z, q, *z and $Z; for Button3, 6, 7
            ' and 8; the space before each command follows the timestamp.
            Assert.Matches("\$Z;[\s\S]* Z\n[\s\S]* q\n[\s\S]* \*z\n[\s\S]* \$Z;", t.DeviceLog)
        End Using
    End Sub

    <Fact>
    Public Sub TypedCharactersGoOutAtOnceAndReturnEndsTheLine()
        Using t As New Terminal("13")
            t.Start()
            ' Each assignment is sent and then cleared from RichTextBox4, while RichTextBox5
            ' collects the characters, giving "hi".
            t.Form.RichTextBox4.Text = "h"
            t.Form.RichTextBox4.Text = "i"
            Assert.Equal({"hi", ""}, {t.Form.RichTextBox5.Text, t.Form.RichTextBox4.Text})
            ' Return sends a carriage return, which the device logs as CR, and it empties
            ' RichTextBox5.
            t.PressReturn()
            Assert.Equal("", t.Form.RichTextBox5.Text)
            Assert.True(Terminal.WaitFor(Function() t.DeviceLog.Contains("CR")))
            ' The device logs h and i as typed because neither starts one of its commands.
            Assert.Matches("typed h\n[\s\S]*typed i\n[\s\S]*CR", t.DeviceLog)
        End Using
    End Sub

    <Fact>
    Public Sub WithThePortClosedEachSendShowsItsMessage()
        Using t As New Terminal()
            ' With an empty port name, Start cannot open any port.
            t.Form.ComboBox1.Text = ""
            ' A failed Start gives two messages, and only the second one is checked.
            t.Form.Button1.PerformClick()
            Assert.Equal(2, t.Messages.Count)
            Assert.Equal("Kommunikation 1 ist nicht gestartet", t.Messages(1))
            ' With no port open, these actions together give exactly four more messages in this
            ' order, and each one says the connection is not started.
            t.Form.ComboBox3.SelectedIndex = 1
            t.Form.ComboBox7.SelectedIndex = 1
            t.Form.Button3.PerformClick()
            t.Form.RichTextBox4.Text = "x"
            t.PressReturn()
            Assert.Equal({"Kommunikation ist nicht gestartet", "Kommunikation 1 ist nicht gestartet", "Kommunikation ist nicht gestartet", "Kommunikation ist nicht gestartet"}, t.Messages.Skip(2))
            ' Nothing was sent, so the typed x stays in RichTextBox5.
            Assert.Equal("x", t.Form.RichTextBox5.Text)
        End Using
    End Sub

End Class
