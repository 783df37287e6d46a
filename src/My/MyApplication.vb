Namespace My

    ' Starts the program with the pattern editor, DrumForm1, as its main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DrumStik.DrumForm1
        End Sub

    End Class

End Namespace
