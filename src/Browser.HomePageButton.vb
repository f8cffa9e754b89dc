Imports System.Data.OleDb ' Import this namespace in order to use the OleDB objects

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Setting Url starts navigation, so the home page loads in the embedded browser control.
        Me.WebBrowser1.Url = New Uri("http://www.homepage.example")
    End Sub
End Class
