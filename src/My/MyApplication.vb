Namespace My

    ' The compiler gives MyApplication its Main (MyType WindowsForms); this part names the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.frmGrouper
        End Sub
    End Class
End Namespace
