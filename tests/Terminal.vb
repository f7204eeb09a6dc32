Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Shows LxTerminal as the program does and drives it, against the device stand-in
' (stubs/device.sh) when a device type is given. Message boxes are closed as they appear and
' their texts kept in Messages.
Public NotInheritable Class Terminal
    Implements IDisposable

    ''' <summary>
    ''' Four levels above the test output directory, where stubs/device.sh is looked for.
    ''' </summary>
    Private Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Public ReadOnly Form As New LxTerminal()
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Port As String
    Private ReadOnly Device As Process
    Private ReadOnly Log As New Text.StringBuilder()
    Private WithEvents MessageCloser As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New(Optional ByVal deviceType As String = Nothing)
        If deviceType IsNot Nothing Then
            ' Each type gets its own path, so tests for different types never share a port name.
            Port = "/tmp/lxterm-test" & deviceType
            ' The script takes the type first and the port second; its standard output is
            ' redirected so the device's lines can be collected.
            Device = Process.Start(New ProcessStartInfo("bash", Root & "/stubs/device.sh " & deviceType & " " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            AddHandler Device.OutputDataReceived, Sub(s, e)
                                                      ' OutputDataReceived runs on another thread, so both
                                                      ' this handler and DeviceLog lock Log.
                                                      SyncLock Log
                                                          Log.AppendLine(e.Data)
                                                      End SyncLock
                                                  End Sub
            Device.BeginOutputReadLine()
            ' The form is shown only after the process has printed ready, so the port exists
            ' before Start chooses it.
            Assert.True(WaitFor(Function() DeviceLog.Contains("ready")))
        End If
        Form.Show()
    End Sub

    ' What the device stand-in has logged: each command it took and each reply it sent.
    Public ReadOnly Property DeviceLog As String
        Get
            SyncLock Log
                Return Log.ToString()
            End SyncLock
        End Get
    End Property

    ' Chooses the stand-in's port, clicks Start and waits until the settings block is shown.
    Public Sub Start()
        Form.ComboBox1.Text = Port
        Form.Button1.PerformClick()
        ' The wait ends on either outcome: a known type relabels Label9, and an unsupported one
        ' only produces a message box.
        Assert.True(WaitFor(Function() Form.Label9.Text <> "TYP" OrElse Messages.Count > 0))
    End Sub

    ''' <summary>
    ''' The loop checks the condition every 20 ms and pumps the message loop so that serial
    ''' handling, timers and message boxes keep running on this thread; the last check is returned,
    ''' so after the timeout the caller's Assert fails.
    ''' </summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 15) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do Until condition() OrElse clock.Elapsed.TotalSeconds > seconds
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Public Sub PressReturn()
        ' OnKeyDown is protected, so reflection is used to call it and raise KeyDown on
        ' RichTextBox4 as a real Return would.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.RichTextBox4, {New KeyEventArgs(Keys.Return)})
    End Sub

    Private Sub MessageCloser_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MessageCloser.Tick
        ' ToList takes a copy because closing a box changes Application.OpenForms during the loop.
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Forms without a private msgbox_text field stay open; for a form that has it, the
            ' text is kept and the box is closed.
            Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(box)))
                box.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first, so no box is caught after the test has finished.
        MessageCloser.Dispose()
        Form.Close()
        Form.Dispose()
        If Device IsNot Nothing Then
            ' The kill command ends the script by its process id, and the waits make sure it has
            ' exited before the next test starts one on the same path.
            Process.Start("kill", CStr(Device.Id)).WaitForExit()
            Device.WaitForExit()
        End If
    End Sub

End Class
