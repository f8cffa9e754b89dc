Partial Class Browser
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Browser))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbOnOffCW = New System.Windows.Forms.ToolStripButton()
        Me.tsbOnOffPY = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbManageBM = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.tsbUpgrade = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSingAlong = New System.Windows.Forms.ToolStripButton()
        Me.tsbMelsaRex = New System.Windows.Forms.ToolStripButton()
        Me.tsbContactUs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbManage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCFont = New System.Windows.Forms.Button()
        Me.ChapterNr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBook = New System.Windows.Forms.Label()
        Me.ToolStrip9 = New System.Windows.Forms.ToolStrip()
        Me.TSButton58 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton59 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton60 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton61 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton62 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton63 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton64 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton65 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton66 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.TSButton49 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton50 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton51 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton52 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton53 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton54 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton55 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton56 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton57 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip7 = New System.Windows.Forms.ToolStrip()
        Me.TSButton40 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton41 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton42 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton43 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton44 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton45 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton46 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton47 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton48 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.TSButton27 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton28 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton29 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton30 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton31 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton32 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton33 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton34 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton35 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton36 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton37 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton38 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton39 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.TSButton14 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton15 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton16 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton17 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton18 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton19 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton20 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton21 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton22 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton23 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton24 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton25 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton26 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.TSButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton3 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton4 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton5 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton6 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton7 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton8 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton9 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton10 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton11 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton12 = New System.Windows.Forms.ToolStripButton()
        Me.TSButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tsbFirst = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrevious = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtPY = New System.Windows.Forms.ToolStripTextBox()
        Me.txtCW = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbSeekVerses = New System.Windows.Forms.ToolStripButton()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip9.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.ToolStrip7.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Black
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnCFont)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ChapterNr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblBook)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1016, 734)
        Me.SplitContainer1.SplitterDistance = 154
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.Text = "SplitContainer1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 260)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 470)
        Me.Panel1.TabIndex = 1
        '
        'ToolStrip3
        '
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(150, 111)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.CanOverflow = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOnOffCW, Me.tsbOnOffPY, Me.ToolStripSeparator6, Me.tsbManageBM, Me.ToolStripSeparator7, Me.tsbHelp, Me.tsbUpgrade, Me.ToolStripSeparator5, Me.ToolStripButton2, Me.tsbSingAlong, Me.tsbMelsaRex, Me.tsbContactUs, Me.ToolStripSeparator2, Me.tsbManage, Me.ToolStripSeparator3})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(150, 260)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbOnOffCW
        '
        Me.tsbOnOffCW.BackColor = System.Drawing.Color.Pink
        Me.tsbOnOffCW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbOnOffCW.Enabled = False
        Me.tsbOnOffCW.Name = "tsbOnOffCW"
        Me.tsbOnOffCW.Size = New System.Drawing.Size(148, 17)
        Me.tsbOnOffCW.Text = " 中 文 顯 示"
        '
        'tsbOnOffPY
        '
        Me.tsbOnOffPY.BackColor = System.Drawing.Color.Aquamarine
        Me.tsbOnOffPY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbOnOffPY.Enabled = False
        Me.tsbOnOffPY.Name = "tsbOnOffPY"
        Me.tsbOnOffPY.Size = New System.Drawing.Size(148, 17)
        Me.tsbOnOffPY.Text = "拼 音 顯 示"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(148, 6)
        '
        'tsbManageBM
        '
        Me.tsbManageBM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbManageBM.Enabled = False
        Me.tsbManageBM.Name = "tsbManageBM"
        Me.tsbManageBM.Size = New System.Drawing.Size(148, 17)
        Me.tsbManageBM.Text = "書 簽 管 理"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(148, 6)
        '
        'tsbHelp
        '
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(148, 17)
        Me.tsbHelp.Text = "使 用 說 明"
        '
        'tsbUpgrade
        '
        Me.tsbUpgrade.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbUpgrade.Name = "tsbUpgrade"
        Me.tsbUpgrade.Size = New System.Drawing.Size(148, 17)
        Me.tsbUpgrade.Text = "軟 件 更 新"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(148, 6)
        '
        'tsbSingAlong
        '
        Me.tsbSingAlong.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSingAlong.Name = "tsbSingAlong"
        Me.tsbSingAlong.Size = New System.Drawing.Size(148, 17)
        Me.tsbSingAlong.Text = "聖 詩 軟 件"
        '
        'tsbMelsaRex
        '
        Me.tsbMelsaRex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMelsaRex.Name = "tsbMelsaRex"
        Me.tsbMelsaRex.Size = New System.Drawing.Size(148, 17)
        Me.tsbMelsaRex.Text = "網 站 精 選"
        '
        'tsbContactUs
        '
        Me.tsbContactUs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbContactUs.Name = "tsbContactUs"
        Me.tsbContactUs.Size = New System.Drawing.Size(148, 17)
        Me.tsbContactUs.Text = "聯 絡 我 們"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(148, 6)
        '
        'tsbManage
        '
        Me.tsbManage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbManage.Name = "tsbManage"
        Me.tsbManage.Size = New System.Drawing.Size(148, 17)
        Me.tsbManage.Text = "網 站 管 理"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(148, 6)
        '
        'btnCFont
        '
        Me.btnCFont.BackColor = System.Drawing.Color.Transparent
        Me.btnCFont.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCFont.Font = New System.Drawing.Font("MingLiU", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCFont.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.btnCFont.Location = New System.Drawing.Point(780, 85)
        Me.btnCFont.Name = "btnCFont"
        Me.btnCFont.Size = New System.Drawing.Size(50, 22)
        Me.btnCFont.TabIndex = 13
        Me.btnCFont.Text = "简 体"
        Me.btnCFont.UseVisualStyleBackColor = False
        '
        'ChapterNr
        '
        Me.ChapterNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChapterNr.Location = New System.Drawing.Point(199, 89)
        Me.ChapterNr.Name = "ChapterNr"
        Me.ChapterNr.Size = New System.Drawing.Size(32, 21)
        Me.ChapterNr.TabIndex = 12
        Me.ChapterNr.Text = "1"
        Me.ChapterNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Location = New System.Drawing.Point(232, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 22)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "章"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gold
        Me.Label2.Location = New System.Drawing.Point(175, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 22)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "第"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBook
        '
        Me.lblBook.BackColor = System.Drawing.Color.Black
        Me.lblBook.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBook.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblBook.Location = New System.Drawing.Point(31, 88)
        Me.lblBook.Name = "lblBook"
        Me.lblBook.Size = New System.Drawing.Size(138, 22)
        Me.lblBook.TabIndex = 9
        Me.lblBook.Text = "創 世 紀"
        Me.lblBook.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip9
        '
        Me.ToolStrip9.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSButton58, Me.TSButton59, Me.TSButton60, Me.TSButton61, Me.TSButton62, Me.TSButton63, Me.TSButton64, Me.TSButton65, Me.TSButton66})
        Me.ToolStrip9.Location = New System.Drawing.Point(4, 676)
        Me.ToolStrip9.Name = "ToolStrip9"
        Me.ToolStrip9.Size = New System.Drawing.Size(851, 25)
        Me.ToolStrip9.TabIndex = 8
        Me.ToolStrip9.Text = "ToolStrip9"
        '
        'TSButton58
        '
        Me.TSButton58.AutoSize = False
        Me.TSButton58.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton58.Image = CType(resources.GetObject("TSButton58.Image"), System.Drawing.Image)
        Me.TSButton58.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton58.Name = "TSButton58"
        Me.TSButton58.Size = New System.Drawing.Size(98, 22)
        Me.TSButton58.Text = "希 伯 來 書"
        Me.TSButton58.ToolTipText = "58. 希 伯 來 書"
        '
        'TSButton59
        '
        Me.TSButton59.AutoSize = False
        Me.TSButton59.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton59.Image = CType(resources.GetObject("TSButton59.Image"), System.Drawing.Image)
        Me.TSButton59.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton59.Name = "TSButton59"
        Me.TSButton59.Size = New System.Drawing.Size(83, 22)
        Me.TSButton59.Text = "雅 各 書"
        Me.TSButton59.ToolTipText = "59. 雅 各 書"
        '
        'TSButton60
        '
        Me.TSButton60.AutoSize = False
        Me.TSButton60.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton60.Image = CType(resources.GetObject("TSButton60.Image"), System.Drawing.Image)
        Me.TSButton60.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton60.Name = "TSButton60"
        Me.TSButton60.Size = New System.Drawing.Size(98, 22)
        Me.TSButton60.Text = "彼 得 前 書"
        Me.TSButton60.ToolTipText = "60. 彼 得 前 書"
        '
        'TSButton61
        '
        Me.TSButton61.AutoSize = False
        Me.TSButton61.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton61.Image = CType(resources.GetObject("TSButton61.Image"), System.Drawing.Image)
        Me.TSButton61.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton61.Name = "TSButton61"
        Me.TSButton61.Size = New System.Drawing.Size(99, 22)
        Me.TSButton61.Text = "彼 得 後 書"
        Me.TSButton61.ToolTipText = "61. 彼 得 後 書"
        '
        'TSButton62
        '
        Me.TSButton62.AutoSize = False
        Me.TSButton62.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton62.Image = CType(resources.GetObject("TSButton62.Image"), System.Drawing.Image)
        Me.TSButton62.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton62.Name = "TSButton62"
        Me.TSButton62.Size = New System.Drawing.Size(98, 22)
        Me.TSButton62.Text = "約 翰 一 書"
        Me.TSButton62.ToolTipText = "62. 約 翰 一 書"
        '
        'TSButton63
        '
        Me.TSButton63.AutoSize = False
        Me.TSButton63.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton63.Image = CType(resources.GetObject("TSButton63.Image"), System.Drawing.Image)
        Me.TSButton63.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton63.Name = "TSButton63"
        Me.TSButton63.Size = New System.Drawing.Size(99, 22)
        Me.TSButton63.Text = "約 翰 二 書"
        Me.TSButton63.ToolTipText = "63. 約 翰 二 書"
        '
        'TSButton64
        '
        Me.TSButton64.AutoSize = False
        Me.TSButton64.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton64.Image = CType(resources.GetObject("TSButton64.Image"), System.Drawing.Image)
        Me.TSButton64.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton64.Name = "TSButton64"
        Me.TSButton64.Size = New System.Drawing.Size(98, 22)
        Me.TSButton64.Text = "約 翰 三 書"
        Me.TSButton64.ToolTipText = "64. 約 翰 三 書"
        '
        'TSButton65
        '
        Me.TSButton65.AutoSize = False
        Me.TSButton65.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton65.Image = CType(resources.GetObject("TSButton65.Image"), System.Drawing.Image)
        Me.TSButton65.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton65.Name = "TSButton65"
        Me.TSButton65.Size = New System.Drawing.Size(83, 22)
        Me.TSButton65.Text = "猶 大 書"
        Me.TSButton65.ToolTipText = "65. 猶 大 書"
        '
        'TSButton66
        '
        Me.TSButton66.AutoSize = False
        Me.TSButton66.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton66.Image = CType(resources.GetObject("TSButton66.Image"), System.Drawing.Image)
        Me.TSButton66.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton66.Name = "TSButton66"
        Me.TSButton66.Size = New System.Drawing.Size(83, 22)
        Me.TSButton66.Text = "啟 示 錄"
        Me.TSButton66.ToolTipText = "66. 啟 示 錄"
        '
        'ToolStrip8
        '
        Me.ToolStrip8.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSButton49, Me.TSButton50, Me.TSButton51, Me.TSButton52, Me.TSButton53, Me.TSButton54, Me.TSButton55, Me.TSButton56, Me.TSButton57})
        Me.ToolStrip8.Location = New System.Drawing.Point(4, 651)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(851, 25)
        Me.ToolStrip8.TabIndex = 7
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'TSButton49
        '
        Me.TSButton49.AutoSize = False
        Me.TSButton49.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton49.Image = CType(resources.GetObject("TSButton49.Image"), System.Drawing.Image)
        Me.TSButton49.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton49.Name = "TSButton49"
        Me.TSButton49.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton49.Size = New System.Drawing.Size(81, 22)
        Me.TSButton49.Text = "以 弗 所 書"
        Me.TSButton49.ToolTipText = "49. 以 弗 所 書"
        '
        'TSButton50
        '
        Me.TSButton50.AutoSize = False
        Me.TSButton50.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton50.Image = CType(resources.GetObject("TSButton50.Image"), System.Drawing.Image)
        Me.TSButton50.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton50.Name = "TSButton50"
        Me.TSButton50.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton50.Size = New System.Drawing.Size(81, 22)
        Me.TSButton50.Text = "腓 立 比 書"
        Me.TSButton50.ToolTipText = "50. 腓 立 比 書"
        '
        'TSButton51
        '
        Me.TSButton51.AutoSize = False
        Me.TSButton51.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton51.Image = CType(resources.GetObject("TSButton51.Image"), System.Drawing.Image)
        Me.TSButton51.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton51.Name = "TSButton51"
        Me.TSButton51.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton51.Size = New System.Drawing.Size(82, 22)
        Me.TSButton51.Text = "歌 羅 西 書"
        Me.TSButton51.ToolTipText = "51. 歌 羅 西 書"
        '
        'TSButton52
        '
        Me.TSButton52.AutoSize = False
        Me.TSButton52.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton52.Image = CType(resources.GetObject("TSButton52.Image"), System.Drawing.Image)
        Me.TSButton52.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton52.Name = "TSButton52"
        Me.TSButton52.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton52.Size = New System.Drawing.Size(127, 22)
        Me.TSButton52.Text = "帖 撒 羅 尼 迦 前 書"
        Me.TSButton52.ToolTipText = "52. 帖 撒 羅 尼 迦 前 書"
        '
        'TSButton53
        '
        Me.TSButton53.AutoSize = False
        Me.TSButton53.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton53.Image = CType(resources.GetObject("TSButton53.Image"), System.Drawing.Image)
        Me.TSButton53.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton53.Name = "TSButton53"
        Me.TSButton53.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton53.Size = New System.Drawing.Size(127, 22)
        Me.TSButton53.Text = "帖 撒 羅 尼 迦 後 書"
        Me.TSButton53.ToolTipText = "53. 帖 撒 羅 尼 迦 後 書"
        '
        'TSButton54
        '
        Me.TSButton54.AutoSize = False
        Me.TSButton54.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton54.Image = CType(resources.GetObject("TSButton54.Image"), System.Drawing.Image)
        Me.TSButton54.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton54.Name = "TSButton54"
        Me.TSButton54.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton54.Size = New System.Drawing.Size(97, 22)
        Me.TSButton54.Text = "提 摩 太 前 書"
        Me.TSButton54.ToolTipText = "54. 提 摩 太 前 書"
        '
        'TSButton55
        '
        Me.TSButton55.AutoSize = False
        Me.TSButton55.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton55.Image = CType(resources.GetObject("TSButton55.Image"), System.Drawing.Image)
        Me.TSButton55.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton55.Name = "TSButton55"
        Me.TSButton55.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton55.Size = New System.Drawing.Size(97, 22)
        Me.TSButton55.Text = "提 摩 太 後 書"
        Me.TSButton55.ToolTipText = "55. 提 摩 太 後 書"
        '
        'TSButton56
        '
        Me.TSButton56.AutoSize = False
        Me.TSButton56.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton56.Image = CType(resources.GetObject("TSButton56.Image"), System.Drawing.Image)
        Me.TSButton56.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton56.Name = "TSButton56"
        Me.TSButton56.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton56.Size = New System.Drawing.Size(66, 22)
        Me.TSButton56.Text = "提 多 書"
        Me.TSButton56.ToolTipText = "56. 提 多 書"
        '
        'TSButton57
        '
        Me.TSButton57.AutoSize = False
        Me.TSButton57.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton57.Image = CType(resources.GetObject("TSButton57.Image"), System.Drawing.Image)
        Me.TSButton57.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton57.Name = "TSButton57"
        Me.TSButton57.Padding = New System.Windows.Forms.Padding(4, 0, 3, 0)
        Me.TSButton57.Size = New System.Drawing.Size(81, 22)
        Me.TSButton57.Text = "腓 利 門 書"
        Me.TSButton57.ToolTipText = "57. 腓 利 門 書"
        '
        'ToolStrip7
        '
        Me.ToolStrip7.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSButton40, Me.TSButton41, Me.TSButton42, Me.TSButton43, Me.TSButton44, Me.TSButton45, Me.TSButton46, Me.TSButton47, Me.TSButton48})
        Me.ToolStrip7.Location = New System.Drawing.Point(4, 626)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Size = New System.Drawing.Size(851, 25)
        Me.ToolStrip7.TabIndex = 6
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'TSButton40
        '
        Me.TSButton40.AutoSize = False
        Me.TSButton40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton40.Image = CType(resources.GetObject("TSButton40.Image"), System.Drawing.Image)
        Me.TSButton40.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton40.Name = "TSButton40"
        Me.TSButton40.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TSButton40.Size = New System.Drawing.Size(92, 22)
        Me.TSButton40.Text = "馬 太 福 音"
        Me.TSButton40.ToolTipText = "40. 馬 太 福 音"
        '
        'TSButton41
        '
        Me.TSButton41.AutoSize = False
        Me.TSButton41.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton41.Image = CType(resources.GetObject("TSButton41.Image"), System.Drawing.Image)
        Me.TSButton41.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton41.Name = "TSButton41"
        Me.TSButton41.Size = New System.Drawing.Size(90, 22)
        Me.TSButton41.Text = "馬 可 福 音"
        Me.TSButton41.ToolTipText = "41. 馬 可 福 音"
        '
        'TSButton42
        '
        Me.TSButton42.AutoSize = False
        Me.TSButton42.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton42.Image = CType(resources.GetObject("TSButton42.Image"), System.Drawing.Image)
        Me.TSButton42.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton42.Name = "TSButton42"
        Me.TSButton42.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TSButton42.Size = New System.Drawing.Size(92, 22)
        Me.TSButton42.Text = "路 加 福 音"
        Me.TSButton42.ToolTipText = "42. 路 加 福 音"
        '
        'TSButton43
        '
        Me.TSButton43.AutoSize = False
        Me.TSButton43.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton43.Image = CType(resources.GetObject("TSButton43.Image"), System.Drawing.Image)
        Me.TSButton43.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton43.Name = "TSButton43"
        Me.TSButton43.Size = New System.Drawing.Size(91, 22)
        Me.TSButton43.Text = "約 翰 福 音"
        Me.TSButton43.ToolTipText = "43. 約 翰 福 音"
        '
        'TSButton44
        '
        Me.TSButton44.AutoSize = False
        Me.TSButton44.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton44.Image = CType(resources.GetObject("TSButton44.Image"), System.Drawing.Image)
        Me.TSButton44.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton44.Name = "TSButton44"
        Me.TSButton44.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TSButton44.Size = New System.Drawing.Size(92, 22)
        Me.TSButton44.Text = "使 徒 行 傳"
        Me.TSButton44.ToolTipText = "44. 使 徒 行 傳"
        '
        'TSButton45
        '
        Me.TSButton45.AutoSize = False
        Me.TSButton45.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton45.Image = CType(resources.GetObject("TSButton45.Image"), System.Drawing.Image)
        Me.TSButton45.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton45.Name = "TSButton45"
        Me.TSButton45.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TSButton45.Size = New System.Drawing.Size(78, 22)
        Me.TSButton45.Text = "羅 馬 書"
        Me.TSButton45.ToolTipText = "45. 羅 馬 書"
        '
        'TSButton46
        '
        Me.TSButton46.AutoSize = False
        Me.TSButton46.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton46.Image = CType(resources.GetObject("TSButton46.Image"), System.Drawing.Image)
        Me.TSButton46.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton46.Name = "TSButton46"
        Me.TSButton46.Size = New System.Drawing.Size(106, 22)
        Me.TSButton46.Text = "歌 林 多 前 書"
        Me.TSButton46.ToolTipText = "46. 歌 林 多 前 書"
        '
        'TSButton47
        '
        Me.TSButton47.AutoSize = False
        Me.TSButton47.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton47.Image = CType(resources.GetObject("TSButton47.Image"), System.Drawing.Image)
        Me.TSButton47.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton47.Name = "TSButton47"
        Me.TSButton47.Size = New System.Drawing.Size(106, 22)
        Me.TSButton47.Text = "歌 林 多 後 書"
        Me.TSButton47.ToolTipText = "47. 歌 林 多 後 書"
        '
        'TSButton48
        '
        Me.TSButton48.AutoSize = False
        Me.TSButton48.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton48.Image = CType(resources.GetObject("TSButton48.Image"), System.Drawing.Image)
        Me.TSButton48.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton48.Name = "TSButton48"
        Me.TSButton48.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.TSButton48.Size = New System.Drawing.Size(92, 22)
        Me.TSButton48.Text = "加 拉 太 書"
        Me.TSButton48.ToolTipText = "48. 加 拉 太 書"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSButton27, Me.TSButton28, Me.TSButton29, Me.TSButton30, Me.TSButton31, Me.TSButton32, Me.TSButton33, Me.TSButton34, Me.TSButton35, Me.TSButton36, Me.TSButton37, Me.TSButton38, Me.TSButton39})
        Me.ToolStrip6.Location = New System.Drawing.Point(4, 52)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(851, 25)
        Me.ToolStrip6.TabIndex = 5
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'TSButton27
        '
        Me.TSButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton27.Image = CType(resources.GetObject("TSButton27.Image"), System.Drawing.Image)
        Me.TSButton27.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton27.Name = "TSButton27"
        Me.TSButton27.Size = New System.Drawing.Size(68, 22)
        Me.TSButton27.Text = "但 以 理 書"
        Me.TSButton27.ToolTipText = "27. 但 以 理 書"
        '
        'TSButton28
        '
        Me.TSButton28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton28.Image = CType(resources.GetObject("TSButton28.Image"), System.Drawing.Image)
        Me.TSButton28.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton28.Name = "TSButton28"
        Me.TSButton28.Size = New System.Drawing.Size(68, 22)
        Me.TSButton28.Text = "何 西 阿 書"
        Me.TSButton28.ToolTipText = "28. 何 西 阿 書"
        '
        'TSButton29
        '
        Me.TSButton29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton29.Image = CType(resources.GetObject("TSButton29.Image"), System.Drawing.Image)
        Me.TSButton29.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton29.Name = "TSButton29"
        Me.TSButton29.Size = New System.Drawing.Size(53, 22)
        Me.TSButton29.Text = "約 珥 書"
        Me.TSButton29.ToolTipText = "29. 約 珥 書"
        '
        'TSButton30
        '
        Me.TSButton30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton30.Image = CType(resources.GetObject("TSButton30.Image"), System.Drawing.Image)
        Me.TSButton30.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton30.Name = "TSButton30"
        Me.TSButton30.Size = New System.Drawing.Size(68, 22)
        Me.TSButton30.Text = "阿 摩 司 書"
        Me.TSButton30.ToolTipText = "30. 阿 摩 司 書"
        '
        'TSButton31
        '
        Me.TSButton31.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton31.Image = CType(resources.GetObject("TSButton31.Image"), System.Drawing.Image)
        Me.TSButton31.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton31.Name = "TSButton31"
        Me.TSButton31.Size = New System.Drawing.Size(83, 22)
        Me.TSButton31.Text = "俄 巴 底 亞 書"
        Me.TSButton31.ToolTipText = "31. 俄 巴 底 亞 書"
        '
        'TSButton32
        '
        Me.TSButton32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton32.Image = CType(resources.GetObject("TSButton32.Image"), System.Drawing.Image)
        Me.TSButton32.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton32.Name = "TSButton32"
        Me.TSButton32.Size = New System.Drawing.Size(53, 22)
        Me.TSButton32.Text = "約 拿 書"
        Me.TSButton32.ToolTipText = "32. 約 拿 書"
        '
        'TSButton33
        '
        Me.TSButton33.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton33.Image = CType(resources.GetObject("TSButton33.Image"), System.Drawing.Image)
        Me.TSButton33.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton33.Name = "TSButton33"
        Me.TSButton33.Size = New System.Drawing.Size(53, 22)
        Me.TSButton33.Text = "彌 迦 書"
        Me.TSButton33.ToolTipText = "33. 彌 迦 書"
        '
        'TSButton34
        '
        Me.TSButton34.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton34.Image = CType(resources.GetObject("TSButton34.Image"), System.Drawing.Image)
        Me.TSButton34.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton34.Name = "TSButton34"
        Me.TSButton34.Size = New System.Drawing.Size(53, 22)
        Me.TSButton34.Text = "那 鴻 書"
        Me.TSButton34.ToolTipText = "34. 那 鴻 書"
        '
        'TSButton35
        '
        Me.TSButton35.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton35.Image = CType(resources.GetObject("TSButton35.Image"), System.Drawing.Image)
        Me.TSButton35.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton35.Name = "TSButton35"
        Me.TSButton35.Size = New System.Drawing.Size(68, 22)
        Me.TSButton35.Text = "哈 巴 谷 書"
        Me.TSButton35.ToolTipText = "35. 哈 巴 谷 書"
        '
        'TSButton36
        '
        Me.TSButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton36.Image = CType(resources.GetObject("TSButton36.Image"), System.Drawing.Image)
        Me.TSButton36.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton36.Name = "TSButton36"
        Me.TSButton36.Size = New System.Drawing.Size(68, 22)
        Me.TSButton36.Text = "西 番 雅 書"
        Me.TSButton36.ToolTipText = "36. 西 番 雅 書"
        '
        'TSButton37
        '
        Me.TSButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton37.Image = CType(resources.GetObject("TSButton37.Image"), System.Drawing.Image)
        Me.TSButton37.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton37.Name = "TSButton37"
        Me.TSButton37.Size = New System.Drawing.Size(53, 22)
        Me.TSButton37.Text = "哈 該 書"
        Me.TSButton37.ToolTipText = "37. 哈 該 書"
        '
        'TSButton38
        '
        Me.TSButton38.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton38.Image = CType(resources.GetObject("TSButton38.Image"), System.Drawing.Image)
        Me.TSButton38.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton38.Name = "TSButton38"
        Me.TSButton38.Size = New System.Drawing.Size(83, 22)
        Me.TSButton38.Text = "撒 迦 利 亞 書"
        Me.TSButton38.ToolTipText = "38. 撒 迦 利 亞 書"
        '
        'TSButton39
        '
        Me.TSButton39.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton39.Image = CType(resources.GetObject("TSButton39.Image"), System.Drawing.Image)
        Me.TSButton39.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton39.Name = "TSButton39"
        Me.TSButton39.Size = New System.Drawing.Size(68, 22)
        Me.TSButton39.Text = "瑪 拉 基 書"
        Me.TSButton39.ToolTipText = "39. 瑪 拉 基 書"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSButton14, Me.TSButton15, Me.TSButton16, Me.TSButton17, Me.TSButton18, Me.TSButton19, Me.TSButton20, Me.TSButton21, Me.TSButton22, Me.TSButton23, Me.TSButton24, Me.TSButton25, Me.TSButton26})
        Me.ToolStrip5.Location = New System.Drawing.Point(4, 27)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(851, 25)
        Me.ToolStrip5.TabIndex = 4
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'TSButton14
        '
        Me.TSButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton14.Image = CType(resources.GetObject("TSButton14.Image"), System.Drawing.Image)
        Me.TSButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton14.Name = "TSButton14"
        Me.TSButton14.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton14.Size = New System.Drawing.Size(72, 22)
        Me.TSButton14.Text = "歷 代 志 下"
        Me.TSButton14.ToolTipText = "14. 歷 代 志 下"
        '
        'TSButton15
        '
        Me.TSButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton15.Image = CType(resources.GetObject("TSButton15.Image"), System.Drawing.Image)
        Me.TSButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton15.Name = "TSButton15"
        Me.TSButton15.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton15.Size = New System.Drawing.Size(72, 22)
        Me.TSButton15.Text = "以 斯 拉 記"
        Me.TSButton15.ToolTipText = "15. 以 斯 拉 記"
        '
        'TSButton16
        '
        Me.TSButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton16.Image = CType(resources.GetObject("TSButton16.Image"), System.Drawing.Image)
        Me.TSButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton16.Name = "TSButton16"
        Me.TSButton16.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton16.Size = New System.Drawing.Size(72, 22)
        Me.TSButton16.Text = "尼 希 米 記"
        Me.TSButton16.ToolTipText = "16. 尼 希 米 記"
        '
        'TSButton17
        '
        Me.TSButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton17.Image = CType(resources.GetObject("TSButton17.Image"), System.Drawing.Image)
        Me.TSButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton17.Name = "TSButton17"
        Me.TSButton17.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton17.Size = New System.Drawing.Size(72, 22)
        Me.TSButton17.Text = "以 斯 帖 記"
        Me.TSButton17.ToolTipText = "17. 以 斯 帖 記"
        '
        'TSButton18
        '
        Me.TSButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton18.Image = CType(resources.GetObject("TSButton18.Image"), System.Drawing.Image)
        Me.TSButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton18.Name = "TSButton18"
        Me.TSButton18.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton18.Size = New System.Drawing.Size(57, 22)
        Me.TSButton18.Text = "約 伯 記"
        Me.TSButton18.ToolTipText = "18. 約 伯 記"
        '
        'TSButton19
        '
        Me.TSButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton19.Image = CType(resources.GetObject("TSButton19.Image"), System.Drawing.Image)
        Me.TSButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton19.Name = "TSButton19"
        Me.TSButton19.Padding = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.TSButton19.Size = New System.Drawing.Size(44, 22)
        Me.TSButton19.Text = "詩 篇"
        Me.TSButton19.ToolTipText = "19. 詩 篇"
        '
        'TSButton20
        '
        Me.TSButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton20.Image = CType(resources.GetObject("TSButton20.Image"), System.Drawing.Image)
        Me.TSButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton20.Name = "TSButton20"
        Me.TSButton20.Padding = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.TSButton20.Size = New System.Drawing.Size(44, 22)
        Me.TSButton20.Text = "箴 言"
        Me.TSButton20.ToolTipText = "20. 箴 言"
        '
        'TSButton21
        '
        Me.TSButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton21.Image = CType(resources.GetObject("TSButton21.Image"), System.Drawing.Image)
        Me.TSButton21.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton21.Name = "TSButton21"
        Me.TSButton21.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton21.Size = New System.Drawing.Size(57, 22)
        Me.TSButton21.Text = "傳 道 書"
        Me.TSButton21.ToolTipText = "21. 傳 道 書"
        '
        'TSButton22
        '
        Me.TSButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton22.Image = CType(resources.GetObject("TSButton22.Image"), System.Drawing.Image)
        Me.TSButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton22.Name = "TSButton22"
        Me.TSButton22.Padding = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.TSButton22.Size = New System.Drawing.Size(44, 22)
        Me.TSButton22.Text = "雅 歌"
        Me.TSButton22.ToolTipText = "22. 雅 歌"
        '
        'TSButton23
        '
        Me.TSButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton23.Image = CType(resources.GetObject("TSButton23.Image"), System.Drawing.Image)
        Me.TSButton23.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton23.Name = "TSButton23"
        Me.TSButton23.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton23.Size = New System.Drawing.Size(72, 22)
        Me.TSButton23.Text = "以 賽 亞 書"
        Me.TSButton23.ToolTipText = "23. 以 賽 亞 書"
        '
        'TSButton24
        '
        Me.TSButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton24.Image = CType(resources.GetObject("TSButton24.Image"), System.Drawing.Image)
        Me.TSButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton24.Name = "TSButton24"
        Me.TSButton24.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton24.Size = New System.Drawing.Size(72, 22)
        Me.TSButton24.Text = "耶 利 米 書"
        Me.TSButton24.ToolTipText = "24. 耶 利 米 書"
        '
        'TSButton25
        '
        Me.TSButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton25.Image = CType(resources.GetObject("TSButton25.Image"), System.Drawing.Image)
        Me.TSButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton25.Name = "TSButton25"
        Me.TSButton25.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.TSButton25.Size = New System.Drawing.Size(87, 22)
        Me.TSButton25.Text = "耶 利 米 哀 歌"
        Me.TSButton25.ToolTipText = "25. 耶 利 米 哀 歌"
        '
        'TSButton26
        '
        Me.TSButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton26.Image = CType(resources.GetObject("TSButton26.Image"), System.Drawing.Image)
        Me.TSButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton26.Name = "TSButton26"
        Me.TSButton26.Padding = New System.Windows.Forms.Padding(4, 0, 2, 0)
        Me.TSButton26.Size = New System.Drawing.Size(74, 22)
        Me.TSButton26.Text = "以 西 結 書"
        Me.TSButton26.ToolTipText = "26. 以 西 結 書"
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSButton1, Me.TSButton2, Me.TSButton3, Me.TSButton4, Me.TSButton5, Me.TSButton6, Me.TSButton7, Me.TSButton8, Me.TSButton9, Me.TSButton10, Me.TSButton11, Me.TSButton12, Me.TSButton13})
        Me.ToolStrip4.Location = New System.Drawing.Point(4, 2)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(851, 25)
        Me.ToolStrip4.TabIndex = 3
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'TSButton1
        '
        Me.TSButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton1.Image = CType(resources.GetObject("TSButton1.Image"), System.Drawing.Image)
        Me.TSButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton1.Name = "TSButton1"
        Me.TSButton1.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton1.Size = New System.Drawing.Size(54, 22)
        Me.TSButton1.Text = "創 世 紀"
        Me.TSButton1.ToolTipText = "1. 創 世 紀"
        '
        'TSButton2
        '
        Me.TSButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton2.Image = CType(resources.GetObject("TSButton2.Image"), System.Drawing.Image)
        Me.TSButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton2.Name = "TSButton2"
        Me.TSButton2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton2.Size = New System.Drawing.Size(69, 22)
        Me.TSButton2.Text = "出 埃 及 記"
        Me.TSButton2.ToolTipText = "2. 出 埃 及 記"
        '
        'TSButton3
        '
        Me.TSButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton3.Image = CType(resources.GetObject("TSButton3.Image"), System.Drawing.Image)
        Me.TSButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton3.Name = "TSButton3"
        Me.TSButton3.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton3.Size = New System.Drawing.Size(54, 22)
        Me.TSButton3.Text = "利 未 記"
        Me.TSButton3.ToolTipText = "3. 利 未 記"
        '
        'TSButton4
        '
        Me.TSButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton4.Image = CType(resources.GetObject("TSButton4.Image"), System.Drawing.Image)
        Me.TSButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton4.Name = "TSButton4"
        Me.TSButton4.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton4.Size = New System.Drawing.Size(54, 22)
        Me.TSButton4.Text = "民 數 記"
        Me.TSButton4.ToolTipText = "4. 民 數 記"
        '
        'TSButton5
        '
        Me.TSButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton5.Image = CType(resources.GetObject("TSButton5.Image"), System.Drawing.Image)
        Me.TSButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton5.Name = "TSButton5"
        Me.TSButton5.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton5.Size = New System.Drawing.Size(54, 22)
        Me.TSButton5.Text = "申 命 記"
        Me.TSButton5.ToolTipText = "5. 申 命 記"
        '
        'TSButton6
        '
        Me.TSButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton6.Image = CType(resources.GetObject("TSButton6.Image"), System.Drawing.Image)
        Me.TSButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton6.Name = "TSButton6"
        Me.TSButton6.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton6.Size = New System.Drawing.Size(69, 22)
        Me.TSButton6.Text = "約 書 亞 記"
        Me.TSButton6.ToolTipText = "6. 約 書 亞 記"
        '
        'TSButton7
        '
        Me.TSButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton7.Image = CType(resources.GetObject("TSButton7.Image"), System.Drawing.Image)
        Me.TSButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton7.Name = "TSButton7"
        Me.TSButton7.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton7.Size = New System.Drawing.Size(54, 22)
        Me.TSButton7.Text = "士 師 記"
        Me.TSButton7.ToolTipText = "7. 士 師 記"
        '
        'TSButton8
        '
        Me.TSButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton8.Image = CType(resources.GetObject("TSButton8.Image"), System.Drawing.Image)
        Me.TSButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton8.Name = "TSButton8"
        Me.TSButton8.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton8.Size = New System.Drawing.Size(54, 22)
        Me.TSButton8.Text = "路 得 記"
        Me.TSButton8.ToolTipText = "8. 路 得 記"
        '
        'TSButton9
        '
        Me.TSButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton9.Image = CType(resources.GetObject("TSButton9.Image"), System.Drawing.Image)
        Me.TSButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton9.Name = "TSButton9"
        Me.TSButton9.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton9.Size = New System.Drawing.Size(84, 22)
        Me.TSButton9.Text = "撒 母 耳 記 上"
        Me.TSButton9.ToolTipText = "9. 撒 母 耳 記 上"
        '
        'TSButton10
        '
        Me.TSButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton10.Image = CType(resources.GetObject("TSButton10.Image"), System.Drawing.Image)
        Me.TSButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton10.Name = "TSButton10"
        Me.TSButton10.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton10.Size = New System.Drawing.Size(84, 22)
        Me.TSButton10.Text = "撒 母 耳 記 下"
        Me.TSButton10.ToolTipText = "10. 撒 母 耳 記 下"
        '
        'TSButton11
        '
        Me.TSButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton11.Image = CType(resources.GetObject("TSButton11.Image"), System.Drawing.Image)
        Me.TSButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton11.Name = "TSButton11"
        Me.TSButton11.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton11.Size = New System.Drawing.Size(69, 22)
        Me.TSButton11.Text = "列 王 記 上"
        Me.TSButton11.ToolTipText = "11. 列 王 記 上"
        '
        'TSButton12
        '
        Me.TSButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton12.Image = CType(resources.GetObject("TSButton12.Image"), System.Drawing.Image)
        Me.TSButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton12.Name = "TSButton12"
        Me.TSButton12.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.TSButton12.Size = New System.Drawing.Size(69, 22)
        Me.TSButton12.Text = "列 王 記 下"
        Me.TSButton12.ToolTipText = "12. 列 王 記 下"
        '
        'TSButton13
        '
        Me.TSButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSButton13.Image = CType(resources.GetObject("TSButton13.Image"), System.Drawing.Image)
        Me.TSButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSButton13.Name = "TSButton13"
        Me.TSButton13.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.TSButton13.Size = New System.Drawing.Size(71, 22)
        Me.TSButton13.Text = "歷 代 志 上"
        Me.TSButton13.ToolTipText = "13. 歷 代 志 上"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbFirst, Me.tsbPrevious, Me.ToolStripSeparator1, Me.tsbNext, Me.tsbLast, Me.ToolStripSeparator4, Me.txtPY, Me.txtCW, Me.tsbSeekVerses})
        Me.ToolStrip2.Location = New System.Drawing.Point(275, 85)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(498, 25)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbFirst
        '
        Me.tsbFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbFirst.Name = "tsbFirst"
        Me.tsbFirst.Size = New System.Drawing.Size(38, 22)
        Me.tsbFirst.Text = "首 章"
        '
        'tsbPrevious
        '
        Me.tsbPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPrevious.Name = "tsbPrevious"
        Me.tsbPrevious.Size = New System.Drawing.Size(47, 22)
        Me.tsbPrevious.Text = "上一章"
        Me.tsbPrevious.ToolTipText = "上一章"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNext
        '
        Me.tsbNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNext.Name = "tsbNext"
        Me.tsbNext.Size = New System.Drawing.Size(47, 22)
        Me.tsbNext.Text = "下一章"
        '
        'tsbLast
        '
        Me.tsbLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbLast.Name = "tsbLast"
        Me.tsbLast.Size = New System.Drawing.Size(38, 22)
        Me.tsbLast.Text = "末 章"
        Me.tsbLast.ToolTipText = "末 章"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'txtPY
        '
        Me.txtPY.Enabled = False
        Me.txtPY.Name = "txtPY"
        Me.txtPY.Size = New System.Drawing.Size(125, 25)
        Me.txtPY.ToolTipText = "1. 輸入中文或拼音"
        '
        'txtCW
        '
        Me.txtCW.AcceptsReturn = True
        Me.txtCW.AutoSize = False
        Me.txtCW.Enabled = False
        Me.txtCW.Name = "txtCW"
        Me.txtCW.Size = New System.Drawing.Size(125, 25)
        Me.txtCW.ToolTipText = "2. 輸入中文或拼音"
        '
        'tsbSeekVerses
        '
        Me.tsbSeekVerses.AutoSize = False
        Me.tsbSeekVerses.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbSeekVerses.Enabled = False
        Me.tsbSeekVerses.ImageTransparentColor = System.Drawing.Color.White
        Me.tsbSeekVerses.Name = "tsbSeekVerses"
        Me.tsbSeekVerses.Size = New System.Drawing.Size(50, 22)
        Me.tsbSeekVerses.Text = "尋 找"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(31, 118)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(800, 500)
        Me.WebBrowser1.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(256, 256)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(148, 17)
        Me.ToolStripButton2.Text = "MelsaRex.net"
        '
        'Browser
        '
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Browser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "漢 語 拼 音 新 舊 約 聖 經 ( 和 合 本 )  -  專 用 版"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip9.ResumeLayout(False)
        Me.ToolStrip9.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
