Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Form2 is the main form. Its Load event runs the whole batch and ends the process.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WeldeVio.Form2
        End Sub
    End Class
End Namespace
