Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JCCGWorked.JCCG自動集計
        End Sub
    End Class
End Namespace
