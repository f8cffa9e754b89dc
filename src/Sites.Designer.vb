<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sites
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sites))
        Me.btnAddSite = New System.Windows.Forms.Button
        Me.btnRemoveSite = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtWebSite = New System.Windows.Forms.TextBox
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lvwWebSites = New System.Windows.Forms.ListView
        Me.SuspendLayout()
        '
        'btnAddSite
        '
        Me.btnAddSite.Location = New System.Drawing.Point(496, 190)
        Me.btnAddSite.Name = "btnAddSite"
        Me.btnAddSite.Size = New System.Drawing.Size(84, 36)
        Me.btnAddSite.TabIndex = 1
        Me.btnAddSite.Text = "加 入 網 站"
        '
        'btnRemoveSite
        '
        Me.btnRemoveSite.Location = New System.Drawing.Point(496, 260)
        Me.btnRemoveSite.Name = "btnRemoveSite"
        Me.btnRemoveSite.Size = New System.Drawing.Size(84, 36)
        Me.btnRemoveSite.TabIndex = 2
        Me.btnRemoveSite.Text = "刪 除 網 站"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "網 站 名 稱"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(58, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "網 址"
        '
        'txtWebSite
        '
        Me.txtWebSite.Location = New System.Drawing.Point(97, 41)
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(250, 20)
        Me.txtWebSite.TabIndex = 5
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(97, 77)
        Me.txtURL.Multiline = True
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(250, 20)
        Me.txtURL.TabIndex = 6
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(399, 61)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(55, 36)
        Me.btnUpdate.TabIndex = 8
        Me.btnUpdate.Text = "更 新"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(496, 330)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 36)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "儲 存 網 站"
        '
        'lvwWebSites
        '
        Me.lvwWebSites.FullRowSelect = True
        Me.lvwWebSites.GridLines = True
        Me.lvwWebSites.Location = New System.Drawing.Point(21, 137)
        Me.lvwWebSites.Name = "lvwWebSites"
        Me.lvwWebSites.Size = New System.Drawing.Size(440, 300)
        Me.lvwWebSites.TabIndex = 0
        Me.lvwWebSites.UseCompatibleStateImageBehavior = False
        Me.lvwWebSites.View = System.Windows.Forms.View.Details
        '
        'Sites
        '
        Me.ClientSize = New System.Drawing.Size(616, 476)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.txtWebSite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRemoveSite)
        Me.Controls.Add(Me.btnAddSite)
        Me.Controls.Add(Me.lvwWebSites)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 120)
        Me.Name = "Sites"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "網 站 管 理"
        Me.ResumeLayout(False)
        Me.PerformLayout()

        lvwColumnSorter = New ListViewColumnSorter()
        Me.lvwWebSites.ListViewItemSorter = lvwColumnSorter

    End Sub
    Friend WithEvents lvwWebSites As System.Windows.Forms.ListView
    Friend WithEvents btnAddSite As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSite As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
