Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Form1 is the main form; closing it ends the program.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.vb_wh32.Form1
        End Sub

    End Class

End Namespace
