<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookMarks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookMarks))
        Me.btnAddSite = New System.Windows.Forms.Button()
        Me.btnRemoveBookMark = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.txtBookID = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtChapID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtVerseID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.lvwBookMarks = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'btnAddSite
        '
        Me.btnAddSite.Location = New System.Drawing.Point(494, 158)
        Me.btnAddSite.Name = "btnAddSite"
        Me.btnAddSite.Size = New System.Drawing.Size(84, 36)
        Me.btnAddSite.TabIndex = 1
        Me.btnAddSite.Text = "加 入 書 簽"
        '
        'btnRemoveBookMark
        '
        Me.btnRemoveBookMark.Location = New System.Drawing.Point(494, 243)
        Me.btnRemoveBookMark.Name = "btnRemoveBookMark"
        Me.btnRemoveBookMark.Size = New System.Drawing.Size(84, 36)
        Me.btnRemoveBookMark.TabIndex = 2
        Me.btnRemoveBookMark.Text = "刪 除 書 簽"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "書 簽 標 題"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "書 卷"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(90, 43)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(120, 20)
        Me.txtDesc.TabIndex = 5
        '
        'txtBookID
        '
        Me.txtBookID.Location = New System.Drawing.Point(90, 83)
        Me.txtBookID.Multiline = True
        Me.txtBookID.Name = "txtBookID"
        Me.txtBookID.Size = New System.Drawing.Size(120, 20)
        Me.txtBookID.TabIndex = 6
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(494, 328)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 36)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "儲 存 書 簽"
        '
        'txtChapID
        '
        Me.txtChapID.Location = New System.Drawing.Point(276, 83)
        Me.txtChapID.Multiline = True
        Me.txtChapID.Name = "txtChapID"
        Me.txtChapID.Size = New System.Drawing.Size(50, 20)
        Me.txtChapID.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(236, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "章 數"
        '
        'txtVerseID
        '
        Me.txtVerseID.Location = New System.Drawing.Point(393, 83)
        Me.txtVerseID.Multiline = True
        Me.txtVerseID.Name = "txtVerseID"
        Me.txtVerseID.Size = New System.Drawing.Size(65, 20)
        Me.txtVerseID.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(353, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "節 數"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(508, 67)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(55, 36)
        Me.btnUpdate.TabIndex = 12
        Me.btnUpdate.Text = "更 新"
        '
        'lvwBookMarks
        '
        Me.lvwBookMarks.FullRowSelect = True
        Me.lvwBookMarks.GridLines = True
        Me.lvwBookMarks.Location = New System.Drawing.Point(18, 137)
        Me.lvwBookMarks.Name = "lvwBookMarks"
        Me.lvwBookMarks.Size = New System.Drawing.Size(440, 300)
        Me.lvwBookMarks.TabIndex = 0
        Me.lvwBookMarks.UseCompatibleStateImageBehavior = False
        Me.lvwBookMarks.View = System.Windows.Forms.View.Details
        '
        'BookMarks
        '
        Me.ClientSize = New System.Drawing.Size(616, 476)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txtVerseID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtChapID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtBookID)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRemoveBookMark)
        Me.Controls.Add(Me.btnAddSite)
        Me.Controls.Add(Me.lvwBookMarks)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 120)
        Me.Name = "BookMarks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

        ' Create an instance of a ListView column sorter and assign it 
        ' to the ListView control.
        Me.lvwColumnSorter = New ListViewColumnSorter()
        Me.lvwBookMarks.ListViewItemSorter = Me.lvwColumnSorter

    End Sub

    Friend WithEvents lvwBookMarks As System.Windows.Forms.ListView
    Friend WithEvents btnAddSite As System.Windows.Forms.Button
    Friend WithEvents btnRemoveBookMark As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtBookID As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtChapID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVerseID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button

End Class
