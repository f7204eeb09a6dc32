' Stand-in for SerialPort.DataReceived, which Mono never raises on Linux. Only under Mono, a timer
' calls the form's own SerialPort1_DataReceived while SerialPort1 is open and bytes wait.
Partial Class LxTerminal

    Private WithEvents MonoDataReceivedTimer As New Timer With {.Interval = 50, .Enabled = Type.GetType("Mono.Runtime") IsNot Nothing}

    Private Sub MonoDataReceivedTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MonoDataReceivedTimer.Tick
        If SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0 Then SerialPort1_DataReceived(SerialPort1, Nothing)
    End Sub

End Class
