Namespace My
    
    Partial Friend Class MyApplication
        
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Rs232cSw.Form1
        End Sub
    End Class
End Namespace
