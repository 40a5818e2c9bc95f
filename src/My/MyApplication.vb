Namespace My
    ''' <summary>
    ''' The program's start: Form1 is the main window.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.道路速测内业处理.Form1
        End Sub
    End Class
End Namespace
