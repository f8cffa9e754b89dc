Namespace My

    ' The start: the compiler supplies Sub Main for MyType WindowsForms, and this opens Browser.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.pyBibleFREE.Browser
        End Sub

    End Class

End Namespace
