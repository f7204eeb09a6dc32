''' <summary>
''' Runs a serial terminal form for a device on a COM port. The user picks a port and Button1 opens
''' it at 9600 baud with 8 data bits, no parity and two stop bits, then sends a start request; every
''' other control writes a short command string to the same port. Incoming bytes arrive on the
''' port's DataReceived thread and are marshalled to the UI thread, where ReceiveText appends them
''' to TextBox1 and parses the tail of that log. A reply in braces goes through ReceiveKlammer and
''' one in square brackets through ReceiveKlammer2; both fill the shared Wert_ fields and then call
''' KlammerAuswertung, which turns those numbers into display texts and uses Wert_T to pick a layout
''' method that shows or hides the setting controls. The field rueckgabe carries the cut-out reply
''' from ReceiveText to the bracket handlers, so it must be set before they run.
''' </summary>
Public Class LxTerminal

    ''' <summary>
    ''' Scratch buffers for outgoing commands; each send handler overwrites txttransmit1, and
    ''' txttransmit2 for a value, just before writing, so nothing carries over between clicks.
    ''' </summary>
    Private txttransmit1 As String
    Private txttransmit2 As String
    Private txttransmit3 As String
    Private txttransmit4 As String ' not in use
    ''' <summary>
    ''' Tail of the receive log, cut out by ReceiveText and then narrowed in place by ReceiveKlammer
    ''' or ReceiveKlammer2 to the text between the brackets.
    ''' </summary>
    Private rueckgabe As String
    Private referenz As Single
    Private channel As Byte
    Private Ausgabe As String
    Private Ausgabe2 As String
    Private empfang As String
    Private Befehl As String
    Private Wert As Integer
    ''' <summary>
    ''' Each Ident_ field holds the letter read at a fixed position of a brace reply, and the
    ''' matching Wert_ field holds the digit after it; KlammerAuswertung reads only the Wert_
    ''' fields, and ReceiveKlammer2 updates at most one of them per reply.
    ''' </summary>
    Private Ident_E As String
    Private Wert_E As Integer
    Private Ident_D As String
    Private Wert_D As Integer
    Private Ident_N As String
    Private Wert_N As Integer
    Private Ident_K As String
    Private Wert_K As Integer
    Private Ident_A As String
    Private Wert_A As Integer
    Private Ident_R As String
    Private Wert_R As Integer
    Private Ident_T As String
    Private Wert_T As Integer
    ''' <summary>
    ''' Hold the single letter and digit of a square-bracket reply before it is routed to one of the
    ''' Wert_ fields.
    ''' </summary>
    Private Ident_All As String
    Private Wert_All As Integer
    Private rueck As Byte


    ''' <summary>
    ''' Fills the port list once at start and drops it open, so a port can be chosen before Button1
    ''' is pressed.
    ''' </summary>
    Private Sub LxTerminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim port As String
        For Each port In My.Computer.Ports.SerialPortNames
            ComboBox1.Items.Add(port)
        Next
        ComboBox1.DroppedDown = True

    End Sub

    ''' <summary>
    ''' Closes the port on exit so the COM port is freed; the IsOpen check skips a port that was
    ''' never opened.
    ''' </summary>
    Private Sub LxTerminal_FormClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing

        TextBox1.Clear()
        If SerialPort1.IsOpen = True Then

            SerialPort1.Close()

        End If


    End Sub

    ''' <summary>
    ''' Any open port is closed first, because PortName and the line settings cannot be changed on
    ''' an open port; they take effect on the new Open call.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        TextBox1.Clear()
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()

        End If
        Try
            With Me.SerialPort1
                .PortName = ComboBox1.Text
                .Handshake = IO.Ports.Handshake.None
                .Parity = IO.Ports.Parity.None
                .WriteBufferSize = 10
                .WriteTimeout = 10
                .StopBits = IO.Ports.StopBits.Two
                .DataBits = 8
                .BaudRate = 9600
                .Open()
                .Write("AT")
            End With


        Catch ex As Exception
            ' A failed Open only shows the message; the code below still runs and then reports
            ' that the port is not open.
            MsgBox(ex.Message)
        End Try

        ' Gives the device one second after the AT string before the $Z; request is written;
        ' Button8 sends the same request again later.
        System.Threading.Thread.Sleep(1000)
        txttransmit1 = "$Z;"
        If SerialPort1.IsOpen = True Then


            SerialPort1.Write(txttransmit1)

        Else
            MsgBox("Kommunikation 1 ist nicht gestartet")

        End If
        ' Focus returns to RichTextBox4 after each command, so typed keys go straight to the
        ' terminal input.
        RichTextBox4.Focus()

    End Sub

    ''' <summary>
    ''' Disconnects; the form stays usable, and Button1 reopens the port.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If SerialPort1.IsOpen = True Then


            SerialPort1.Close()

        End If

    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' DataReceived fires on a worker thread, so ReceiveText runs through Invoke on the UI
        ' thread, where it may touch the controls; Invoke blocks this worker thread until
        ' ReceiveText returns.
        Me.Invoke(New EventHandler(AddressOf ReceiveText))


    End Sub

    ''' <summary>
    ''' Parsing works on the last 25 characters of the whole log, not on this chunk alone. A reply
    ''' split over two reads is found once its end has arrived in this chunk. If the chunk holds both
    ''' "}" and "]", both handlers run.
    ''' </summary>
    Private Sub ReceiveText()

        ' A DataReceived call can find nothing left to read when an earlier call has already
        ' drained the buffer; the check below covers that.
        Dim bytesToRead As Integer = SerialPort1.BytesToRead 'Abfragen, wieviele Zeichen sind gekommen

        Dim response As String 'Wo landen die konvertierten Bytes
        Dim empfang1 As String
        Dim empfang As String
        Dim LenEmpfang As Integer

        Dim LenQuerung As Integer

        If bytesToRead > 0 Then 'Wenn 1 oder mehr Zeichen gekommen sind

            Dim b(bytesToRead - 1) As Byte 'Bytes Array nach der länge der ankommende zeichen

            SerialPort1.Read(b, 0, bytesToRead) 'Lese die bytes aus
            'convert byte array to string
            TextBox1.Text &= System.Text.Encoding.Default.GetString(b) 'bytes konvertieren

            empfang = TextBox1.Text

            ' Only the last 25 characters of the log are parsed, so of a longer reply only its
            ' final 25 characters are seen.
            response = Microsoft.VisualBasic.Right(empfang, 25)
            Me.empfang = Microsoft.VisualBasic.Left(empfang, 2000)


            LenQuerung = Microsoft.VisualBasic.Len(response)

            LenEmpfang = InStrRev(System.Text.Encoding.Default.GetString(b), "}") 'Suche }
            System.Threading.Thread.Sleep(50)

            If LenEmpfang > 0 Then

                ' Twenty characters are passed on, and ReceiveKlammer keeps only what lies after
                ' the last { in them. If the opening brace lies further back, no { is found and
                ' all 20 characters are parsed as the reply body.
                empfang1 = Microsoft.VisualBasic.Right(response, 20)
                rueckgabe = empfang1
                ' ReceiveText already runs on the UI thread, so this Invoke calls ReceiveKlammer
                ' directly and returns only after it and KlammerAuswertung are done.
                Me.Invoke(New EventHandler(AddressOf ReceiveKlammer))
            End If
            LenEmpfang = InStrRev(System.Text.Encoding.Default.GetString(b), "]") 'Suche ]
            System.Threading.Thread.Sleep(50)

            If LenEmpfang > 0 Then
                ' Seven characters are enough for a short reply such as [A2]; ReceiveKlammer2
                ' again keeps only what follows the last [.
                empfang1 = Microsoft.VisualBasic.Right(response, 7)

                rueckgabe = empfang1

                Me.Invoke(New EventHandler(AddressOf ReceiveKlammer2))
            End If

            Dim rightLeerzeichen As Integer
            Dim leftSemikolon As Integer
            Dim LenDoppelpunkt As Integer
            LenDoppelpunkt = InStrRev(response, ":") 'Suche :
            ' With no ":" in the tail, LenDoppelpunkt is 0, and parsing runs on all but the first
            ' character.
            LenQuerung = LenQuerung - LenDoppelpunkt - 1
            ' Example: a tail ending in "x: 125 mbar;" is 14 characters long with the colon at
            ' position 4, so 14 - 4 - 1 = 9, and empfang1 below becomes "125 mbar;". The -1 drops
            ' the one character after the colon.
            If LenQuerung > 0 Then


                empfang1 = Microsoft.VisualBasic.Right(response, LenQuerung)
                rightLeerzeichen = InStrRev(empfang1, " ") 'Suche Leerzeichen von rechts
                LenQuerung = Microsoft.VisualBasic.Len(empfang1)
                ' In the example the last space is at position 4 of 9, so the right 5 characters,
                ' "mbar;", are the unit part and the left 4, "125 ", are the number part.
                LenQuerung = LenQuerung - rightLeerzeichen
                empfang = Microsoft.VisualBasic.Right(empfang1, LenQuerung)
                leftSemikolon = InStrRev(empfang, ";") 'suche Semikolon von rechts
                ' Dropping the semicolon leaves "mbar". With no semicolon, leftSemikolon stays 0
                ' and Left returns an empty string, which clears the unit box.
                If leftSemikolon > 0 Then leftSemikolon = leftSemikolon - 1

                empfang = Microsoft.VisualBasic.Left(empfang, leftSemikolon) ' Einheit holen

                RichTextBox2.SelectionAlignment = HorizontalAlignment.Center
                RichTextBox2.Text = empfang ' Display einheit
                empfang = Microsoft.VisualBasic.Left(empfang1, rightLeerzeichen)
                ' The number box keeps its old text when the part before the space is not numeric,
                ' while the unit box above is overwritten on every pass through this branch.
                If IsNumeric(empfang) Then

                    RichTextBox1.SelectionAlignment = HorizontalAlignment.Right
                    RichTextBox1.Text = empfang

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Parses a brace reply with a fixed layout: letter-digit pairs at positions 1-2, 3-4, 5-6,
    ''' 7-8, 9-10 and 11-12, then a letter at 13 and a two-digit value at 14-15.
    ''' </summary>
    Private Sub ReceiveKlammer()

        System.Threading.Thread.Sleep(100)

        Dim empfang, empfang1 As String

        Dim RightKlammer, LeftKlammer, LenEmpfang As Integer


        LeftKlammer = InStrRev(rueckgabe, "{") ' Klammerposition abfragen
        LenEmpfang = Len(rueckgabe) ' Stringlänge abfragen
        LenEmpfang = LenEmpfang - LeftKlammer ' Klammerposition von min. Stringlänge abziehen
        ' The else branch is reached only when rueckgabe is empty or ends with {. If there is no {
        ' at all, LeftKlammer is 0 and the whole string is parsed.
        If LenEmpfang > 0 Then ' und Klammer gefunden

            System.Threading.Thread.Sleep(100)
            rueckgabe = Microsoft.VisualBasic.Right(rueckgabe, LenEmpfang) '{  xx } rrrrrr von rechts bis } abziehen von links abschenden

            RightKlammer = InStrRev(rueckgabe, "}") ' Klammerposition abfragen } ENDE
            If RightKlammer > 0 Then
                ' RightKlammer - 1 drops the } and anything after it; if no } remains, the text is
                ' kept as it is.
                rueckgabe = Microsoft.VisualBasic.Left(rueckgabe, RightKlammer - 1) '{  xx }  von links bis } von rechts abziehen
            End If
            System.Threading.Thread.Sleep(500)

            ' E
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 2)
            ' Example: for "E1D2N3K1A2R0T13" the first two characters, "E1", give Wert_E = 1 and
            ' Ident_E = "E"; Val turns a non-digit or missing character into 0.
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_E = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 1)
            Ident_E = empfang1
            System.Threading.Thread.Sleep(100)
            ' D
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 4)
            ' Each later pair takes the first 2n characters, using the last one as the value and
            ' the one before it as the letter. In the example, Left 4 is "E1D2", so Wert_D = 2 and
            ' Ident_D = "D".
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_D = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 3)
            empfang1 = Microsoft.VisualBasic.Right(empfang1, 1)
            Ident_D = empfang1
            System.Threading.Thread.Sleep(100)
            'N
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 6)
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_N = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 5)
            empfang1 = Microsoft.VisualBasic.Right(empfang1, 1)
            Ident_N = empfang1
            System.Threading.Thread.Sleep(100)
            ' K
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 8)
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_K = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 7)
            empfang1 = Microsoft.VisualBasic.Right(empfang1, 1)
            Ident_K = empfang1
            System.Threading.Thread.Sleep(100)
            ' A
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 10)
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_A = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 9)
            empfang1 = Microsoft.VisualBasic.Right(empfang1, 1)
            Ident_A = empfang1
            System.Threading.Thread.Sleep(100)
            ' R
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 12)
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_R = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 11)
            empfang1 = Microsoft.VisualBasic.Right(empfang1, 1)
            Ident_R = empfang1
            System.Threading.Thread.Sleep(100)
            ' T
            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 15)
            ' This field is two characters wide: Left 15 of the example is the whole string, and
            ' its last two characters, "13", give Wert_T = 13, which later selects the layout.
            empfang = Microsoft.VisualBasic.Right(empfang1, 2)
            Wert_T = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 13)
            empfang1 = Microsoft.VisualBasic.Right(empfang1, 1)
            Ident_T = empfang1
            System.Threading.Thread.Sleep(500)

            ' The display runs only after all seven fields are set, so KlammerAuswertung sees the
            ' values of one reply together.
            Me.Invoke(New EventHandler(AddressOf KlammerAuswertung))

        Else

            MsgBox("Kommunikation fehlgeschlagen")
        End If

    End Sub
    ''' <summary>
    ''' Handles a short bracket reply that carries one setting, a letter then a digit, and updates
    ''' only the matching Wert_ field; the other fields keep the values of the last brace reply.
    ''' </summary>
    Private Sub ReceiveKlammer2()

        System.Threading.Thread.Sleep(100)

        Dim empfang, empfang1 As String

        Dim RightKlammer, LeftKlammer, LenEmpfang As Integer


        LeftKlammer = InStrRev(rueckgabe, "[") ' Klammerposition abfragen
        LenEmpfang = Len(rueckgabe) ' Stringlänge abfragen
        LenEmpfang = LenEmpfang - LeftKlammer ' Klammerposition von min. Stringlänge abziehen
        If LenEmpfang > 0 Then ' und Klammer gefunden

            System.Threading.Thread.Sleep(100)
            rueckgabe = Microsoft.VisualBasic.Right(rueckgabe, LenEmpfang) '[  xx ] rrrrrr von rechts bis ] abziehen von links abschenden

            RightKlammer = InStrRev(rueckgabe, "]") ' Klammerposition abfragen ] ENDE
            If RightKlammer > 0 Then
                rueckgabe = Microsoft.VisualBasic.Left(rueckgabe, RightKlammer - 1) '[  xx ]  von links bis ] von rechts abziehen
            End If
            System.Threading.Thread.Sleep(50)


            empfang1 = Microsoft.VisualBasic.Left(rueckgabe, 2)
            empfang = Microsoft.VisualBasic.Right(empfang1, 1)
            Wert_All = Val(empfang)
            empfang1 = Microsoft.VisualBasic.Left(empfang1, 1)
            Ident_All = empfang1
            ' Letters other than E, D, N, K, A and R, including T, change nothing, and
            ' KlammerAuswertung still runs on the stored values. Wert_T therefore always comes
            ' from the last brace reply, or is 0 before any has arrived.
            Select Case Ident_All

                Case "E"
                    Wert_E = Wert_All

                Case "D"
                    Wert_D = Wert_All
                Case "N"
                    Wert_N = Wert_All
                Case "K"
                    Wert_K = Wert_All
                Case "A"
                    Wert_A = Wert_All
                Case "R"
                    Wert_R = Wert_All

            End Select
            System.Threading.Thread.Sleep(50)
            Me.Invoke(New EventHandler(AddressOf KlammerAuswertung))

        Else

            MsgBox("Kommunikation fehlgeschlagen")
        End If

    End Sub


    ''' <summary>
    ''' Turns the stored numbers into display text: Wert_T decides which unit table Wert_E is read
    ''' against, the next fields map one-to-one to TextBox3 through TextBox7, and Wert_T finally
    ''' picks the layout method.
    ''' </summary>
    Private Sub KlammerAuswertung()

        System.Threading.Thread.Sleep(100)


        ' Wert_T from 11 to 15 reads Wert_E as a flow unit and 16 to 19 as a pressure unit; any
        ' other Wert_T leaves TextBox2 unchanged.
        Select Case Wert_T

            Case 11 To 15

                Select Case Wert_E

                    Case 1
                        TextBox2.Text = "ml/min"
                    Case 2

                        TextBox2.Text = "l/h"

                    Case 3

                        TextBox2.Text = "cm3/min"
                    Case 4

                        TextBox2.Text = "cm3/sec"
                    Case 5

                        TextBox2.Text = "mm3/sec"

                    Case Else

                        TextBox2.Text = "------"

                End Select

            Case 16 To 19

                Select Case Wert_E

                    Case 1
                        TextBox2.Text = "mbar"
                    Case 2

                        TextBox2.Text = "kPa"

                    Case 3

                        TextBox2.Text = "PSI"
                    Case 4

                        TextBox2.Text = "Torr"
                    Case 5

                        TextBox2.Text = "inHg"

                    Case Else

                        TextBox2.Text = "------"

                End Select

        End Select


        Select Case Wert_D

            Case 1

                TextBox3.Text = "D = 1"

            Case 2

                TextBox3.Text = "D = 2"

            Case 3

                TextBox3.Text = "D = 3"

            Case 4

                TextBox3.Text = "D = 4"

            Case 5

                TextBox3.Text = "D = 5"

            Case 6

                TextBox3.Text = "D = 6"

            Case 7

                TextBox3.Text = "D = 7"

            Case 8

                TextBox3.Text = "D = 8"

            Case 9

                TextBox3.Text = "D = 9"

            Case Else

                TextBox3.Text = "------"

        End Select

        Select Case Wert_N

            Case 1

                TextBox4.Text = "DIN 1343"

            Case 2

                TextBox4.Text = "DIN 102"

            Case 3

                TextBox4.Text = "936mbar/20°C"

            Case 4

                TextBox4.Text = "1013mbar/20°C"

            Case 5

                TextBox4.Text = "760mmHg/25°C"

            Case 6

                TextBox4.Text = "ISO 2533"

            Case Else

                TextBox4.Text = "------"

        End Select

        Select Case Wert_K

            Case 1

                TextBox5.Text = "Niedrige Auflösung"

            Case 2

                TextBox5.Text = "Hohe Auflösung"

            Case Else

                TextBox5.Text = "------"

        End Select

        ' Only Wert_A = 0 shows Button7, which sends *z; a value outside 0 to 3 leaves Button7 as
        ' it was.
        Select Case Wert_A

            Case 0

                TextBox6.Text = "Steuerzeichen"
                Button7.Visible = True

            Case 1

                TextBox6.Text = "Stream voll"
                Button7.Visible = False

            Case 2

                TextBox6.Text = "Wert + Einheit"
                Button7.Visible = False

            Case 3

                TextBox6.Text = "Nur Wert"
                Button7.Visible = False

            Case Else

                TextBox6.Text = "------"

        End Select
        Select Case Wert_R

            Case 0

                TextBox7.Text = "Automatisch"

            Case 1

                TextBox7.Text = "Bereich 1"

            Case 2

                TextBox7.Text = "Bereich 2"

            Case Else

                TextBox7.Text = "------"

        End Select

        ' Example: Wert_T = 13 sets Label9 and applies the LFT3 layout; 11, 12 and 14 share LFT1,
        ' and 16, 17 and 19 share LDT1. 10 does nothing, and any value below 10, including 0
        ' before any brace reply, reports a failed read.
        Select Case Wert_T

            Case 10

            Case 11

                Label9.Text = "LFT1"
                Me.Invoke(New EventHandler(AddressOf LFT1))

            Case 12

                Label9.Text = "LFT2"
                Me.Invoke(New EventHandler(AddressOf LFT1))

            Case 13

                Label9.Text = "LFT3"
                Me.Invoke(New EventHandler(AddressOf LFT3))

            Case 14

                Label9.Text = "LFT4"
                Me.Invoke(New EventHandler(AddressOf LFT1))

            Case 15

                MsgBox("Dieses Gerät wird noch nicht unterstützt, Informationen unter welnenix.de")

            Case 16

                Label9.Text = "LDT1"
                Me.Invoke(New EventHandler(AddressOf LDT1))

            Case 17

                Label9.Text = "LDT2"
                Me.Invoke(New EventHandler(AddressOf LDT1))

            Case 18

                Label9.Text = "LDT3"
                Me.Invoke(New EventHandler(AddressOf LDT3))

            Case 19

                Label9.Text = "LDT4"
                Me.Invoke(New EventHandler(AddressOf LDT1))

            Case Is > 19

                MsgBox("Gerät wird nicht unterstützt, kostenloses Update unter welnenix.de")


            Case Else

                MsgBox("Parameter auslesen fehlgeschlagen")

        End Select

    End Sub

    ''' <summary>
    ''' Keeps the receive log scrolled to its newest data as ReceiveText appends to it.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        TextBox1.SelectionStart = TextBox1.Text.Length
        TextBox1.ScrollToCaret() ' send the caret to the end of the line (last character)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Button3, Button6 and Button8 each write a fixed command without waiting for an answer; any
    ''' reply is handled by ReceiveText like all other input.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        txttransmit1 = "Z"

        If SerialPort1.IsOpen = True Then

            SerialPort1.Write(txttransmit1)
        Else
            MsgBox("Kommunikation ist nicht gestartet")
        End If
        RichTextBox4.Focus()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged

        txttransmit1 = "*e"
        ' The Integer sum is converted to its decimal text, so the first list entry sends "*e" and
        ' then "1"; the two Write calls put the prefix and the value back to back on the line.
        txttransmit2 = ComboBox2.SelectedIndex + 1

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)

        Else
            MsgBox("Kommunikation ist nicht gestartet")

        End If
        RichTextBox4.Focus()

    End Sub


    ''' <summary>
    ''' Sends the same *e command as ComboBox2. ComboBox8 is shown only by LDT3, which also shows
    ''' ComboBox2.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged

        txttransmit1 = "*e"
        txttransmit2 = ComboBox8.SelectedIndex + 1

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)

        Else
            MsgBox("Kommunikation ist nicht gestartet")
        End If
        RichTextBox4.Focus()

    End Sub


    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

        txttransmit1 = "*d"
        txttransmit2 = ComboBox3.SelectedIndex + 1

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)

        Else
            MsgBox("Kommunikation ist nicht gestartet")

        End If
        RichTextBox4.Focus()

    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged

        txttransmit1 = "*b"
        txttransmit2 = ComboBox4.SelectedIndex + 1

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)

        Else
            MsgBox("Kommunikation ist nicht gestartet")
        End If
        RichTextBox4.Focus()

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged

        txttransmit1 = "*a"
        txttransmit2 = ComboBox5.SelectedIndex + 1

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)

        Else
            MsgBox("Kommunikation ist nicht gestartet")
        End If
        RichTextBox4.Focus()

    End Sub

    ''' <summary>
    ''' Button7 is visible only while KlammerAuswertung has last seen Wert_A = 0.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        txttransmit1 = "*z"


        If SerialPort1.IsOpen = True Then

            SerialPort1.Write(txttransmit1)

        Else
            MsgBox("Kommunikation 1 ist nicht gestartet")

        End If
        RichTextBox4.Focus()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Opens Windows Device Manager through cmd; the serial port is not touched.
        Shell("cmd /c devmgmt.msc", AppWinStyle.MinimizedFocus)

        RichTextBox4.Focus()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        txttransmit1 = "q"

        If SerialPort1.IsOpen = True Then

            SerialPort1.Write(txttransmit1)

        Else
            MsgBox("Kommunikation ist nicht gestartet")
        End If
        RichTextBox4.Focus()

    End Sub

    ''' <summary>
    ''' Forwards each keystroke at once: the text is written, added to the echo in RichTextBox5 and
    ''' then cleared. Clearing raises TextChanged again with an empty text, which writes nothing and
    ''' adds nothing to the echo.
    ''' </summary>
    Private Sub RichTextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox4.TextChanged

        txttransmit1 = RichTextBox4.Text

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
        Else

        End If
        Ausgabe = txttransmit1
        Ausgabe2 = Ausgabe2 & Ausgabe
        RichTextBox5.Text = Ausgabe2
        RichTextBox4.Text = ""


    End Sub
    ''' <summary>
    ''' Return sends a carriage return to end the typed line and clears the echo and Ausgabe2, so
    ''' the next line starts empty; txttransmit1 is emptied first, so only vbCr is written.
    ''' </summary>
    Private Sub richTextBox4_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RichTextBox4.KeyDown
        txttransmit1 = ""
        If e.KeyCode = Keys.Return Then

            If SerialPort1.IsOpen = True Then


                SerialPort1.Write(txttransmit1 & vbCr)
                RichTextBox5.Text = ""
                Ausgabe2 = ""


            Else


                MsgBox("Kommunikation ist nicht gestartet")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Refreshes the port list, for example after a device is plugged in; clearing first keeps the
    ''' list free of duplicates.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim port As String
        ComboBox1.Items.Clear()
        For Each port In My.Computer.Ports.SerialPortNames
            ComboBox1.Items.Add(port)

        Next
        ComboBox1.DroppedDown = True
        RichTextBox4.Focus()

    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

        txttransmit1 = "*o"
        ' ComboBox6 and ComboBox7 send the zero-based index, so their first entry sends "0", while
        ' the other lists add 1.
        txttransmit2 = ComboBox6.SelectedIndex

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)
        Else

            MsgBox("Kommunikation 1 ist nicht gestartet")

        End If
        RichTextBox4.Focus()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        txttransmit1 = "$Z;"
        If SerialPort1.IsOpen = True Then

            SerialPort1.Write(txttransmit1)

        Else
            MsgBox("Kommunikation 1 ist nicht gestartet")

        End If
        RichTextBox4.Focus()

    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged

        txttransmit1 = "*r"
        txttransmit2 = ComboBox7.SelectedIndex

        If SerialPort1.IsOpen = True Then
            SerialPort1.Write(txttransmit1)
            SerialPort1.Write(txttransmit2)
        Else

            MsgBox("Kommunikation 1 ist nicht gestartet")

        End If
        RichTextBox4.Focus()

    End Sub

    ''' <summary>
    ''' Layout for Wert_T 11, 12 and 14: it shows the rows of ComboBox2 to ComboBox6 with their
    ''' labels and TextBoxes and hides ComboBox7, ComboBox8, Label7 and TextBox7. Each shown TextBox
    ''' is raised to the top of the z-order.
    ''' </summary>
    Private Sub LFT1()


        ComboBox2.Visible = True
        ComboBox3.Visible = True
        ComboBox4.Visible = True
        ComboBox5.Visible = True
        ComboBox6.Visible = True
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = True
        Label5.Visible = True
        Label6.Visible = True
        Label7.Visible = False
        TextBox2.Visible = True
        TextBox2.BringToFront()
        TextBox3.Visible = True
        TextBox3.BringToFront()
        TextBox4.Visible = True
        TextBox4.BringToFront()
        TextBox5.Visible = True
        TextBox5.BringToFront()
        TextBox6.Visible = True
        TextBox6.BringToFront()
        TextBox7.Visible = False


    End Sub
    Private Sub LFT2()


    End Sub
    Private Sub LFT4()


    End Sub
    ''' <summary>
    ''' Sets the same visibility as LFT1.
    ''' </summary>
    Private Sub LFT3()


        ComboBox2.Visible = True
        ComboBox3.Visible = True
        ComboBox4.Visible = True
        ComboBox5.Visible = True
        ComboBox6.Visible = True
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = True
        Label5.Visible = True
        Label6.Visible = True
        Label7.Visible = False
        TextBox2.Visible = True
        TextBox2.BringToFront()
        TextBox3.Visible = True
        TextBox3.BringToFront()
        TextBox4.Visible = True
        TextBox4.BringToFront()
        TextBox5.Visible = True
        TextBox5.BringToFront()
        TextBox6.Visible = True
        TextBox6.BringToFront()
        TextBox7.Visible = False


    End Sub
    Private Sub LFS1()
    End Sub


    ''' <summary>
    ''' Like LFT1, but it also hides the row of ComboBox4, Label4 and TextBox4.
    ''' </summary>
    Private Sub LDT1()
        ComboBox2.Visible = True
        ComboBox3.Visible = True
        ComboBox4.Visible = False
        ComboBox5.Visible = True
        ComboBox6.Visible = True
        ComboBox7.Visible = False
        ComboBox8.Visible = False
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = False
        Label5.Visible = True
        Label6.Visible = True
        Label7.Visible = False

        TextBox2.Visible = True
        TextBox2.BringToFront()
        TextBox3.Visible = True
        TextBox3.BringToFront()
        TextBox4.Visible = False
        TextBox5.Visible = True
        TextBox5.BringToFront()
        TextBox6.Visible = True
        TextBox6.BringToFront()
        TextBox7.Visible = False

    End Sub
    Private Sub LDT2()
    End Sub
    Private Sub LDT4()

    End Sub
    ''' <summary>
    ''' Hides the ComboBox4 and ComboBox5 rows and shows ComboBox7, ComboBox8, Label7 and TextBox7
    ''' at fixed positions, with ComboBox7 and TextBox7 at the same point. No other layout method
    ''' moves these controls back, so the positions remain after a later switch.
    ''' </summary>
    Private Sub LDT3()

        Label7.Location = New Point(368, 313)
        TextBox7.Location = New Point(473, 313)
        ComboBox7.Location = New Point(473, 313)
        ComboBox8.Location = New Point(473, 271)


        ComboBox2.Visible = True
        ComboBox3.Visible = True
        ComboBox4.Visible = False
        ComboBox5.Visible = False
        ComboBox6.Visible = True
        ComboBox7.Visible = True
        ComboBox8.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = False
        Label5.Visible = False
        Label6.Visible = True
        Label7.Visible = True
        TextBox2.Visible = True
        TextBox2.BringToFront()
        TextBox3.Visible = True
        TextBox3.BringToFront()
        TextBox4.Visible = False
        TextBox5.Visible = False
        TextBox6.Visible = True
        TextBox6.BringToFront()
        TextBox7.Visible = True
        TextBox7.BringToFront()

    End Sub

End Class
