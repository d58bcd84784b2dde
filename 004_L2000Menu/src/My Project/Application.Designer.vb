Namespace My

    ' Starts the menu with Form1 as its main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.L2000Menu.Form1
        End Sub
    End Class

End Namespace
