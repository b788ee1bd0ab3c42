Namespace My

    ''' <summary>
    ''' Names Form1 as the main window that My.Application's Sub Main runs.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BENEFIT.Form1
        End Sub
    End Class

End Namespace
