' Part of the browser form class: it declares several toolbar and button controls, two empty
' string fields and an XML document, builds the designer layout in the constructor, and frees the
' designer's component container before the base form disposes itself.
Imports System.Xml
Imports System.Drawing.Color
Imports System.Windows.Forms

Partial Public Class Browser
    Inherits System.Windows.Forms.Form

    ' THIS IS THE BROWSER FORM

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCFont As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbWebSite1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMelsaRex As System.Windows.Forms.ToolStripButton

    Dim tempPathString As String = ""
    Dim filename As String = ""
    ''' <summary>
    ''' The field initializer creates this document while the form is being constructed, before
    ''' InitializeComponent runs.
    ''' </summary>
    Dim xmldoc As XmlDocument = New XmlDocument()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, and only if the designer
        ' created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
