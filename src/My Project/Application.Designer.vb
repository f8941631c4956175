Namespace My
    Partial Friend Class MyApplication
        ' Names the form that the compiler's Sub Main creates and shows at start.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Serial_NV57H.Form1
        End Sub
    End Class
End Namespace
