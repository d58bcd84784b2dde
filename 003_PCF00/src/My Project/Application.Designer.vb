Namespace My

    ' Starts the menu with Form1 as its main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.PCF00.Form1
        End Sub
    End Class

End Namespace
