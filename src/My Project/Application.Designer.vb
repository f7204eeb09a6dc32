Namespace My

    ' The Visual Basic application framework's start: LxTerminal is the main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApplication1.LxTerminal
        End Sub

    End Class

End Namespace
