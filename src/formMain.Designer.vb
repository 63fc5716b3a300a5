Partial Class formMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlLevel = New System.Windows.Forms.Panel()
        Me.picLevel = New System.Windows.Forms.PictureBox()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpSelection = New System.Windows.Forms.GroupBox()
        Me.lblSpawnsAtBottom = New System.Windows.Forms.Label()
        Me.lblOddY = New System.Windows.Forms.Label()
        Me.lblObjectY = New System.Windows.Forms.Label()
        Me.lblObjectX = New System.Windows.Forms.Label()
        Me.lblObjectYLabel = New System.Windows.Forms.Label()
        Me.lblObjectXLabel = New System.Windows.Forms.Label()
        Me.picSelected = New System.Windows.Forms.PictureBox()
        Me.grpLevel = New System.Windows.Forms.GroupBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.chkGridLines = New System.Windows.Forms.CheckBox()
        Me.tlpsubMain = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpTileAndObject = New System.Windows.Forms.TableLayoutPanel()
        Me.picObject = New System.Windows.Forms.PictureBox()
        Me.picTile = New System.Windows.Forms.PictureBox()
        Me.grpPalette = New System.Windows.Forms.GroupBox()
        Me.lblF2Sprite = New System.Windows.Forms.Label()
        Me.picF2Sprite0F = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite0E = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite0D = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite0C = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite0B = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite0A = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite09 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite08 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite07 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite06 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite05 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite04 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite03 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite02 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite01 = New System.Windows.Forms.PictureBox()
        Me.picF2Sprite00 = New System.Windows.Forms.PictureBox()
        Me.lblF2BG = New System.Windows.Forms.Label()
        Me.picF2BG0F = New System.Windows.Forms.PictureBox()
        Me.picF2BG0E = New System.Windows.Forms.PictureBox()
        Me.picF2BG0D = New System.Windows.Forms.PictureBox()
        Me.picF2BG0C = New System.Windows.Forms.PictureBox()
        Me.picF2BG0B = New System.Windows.Forms.PictureBox()
        Me.picF2BG0A = New System.Windows.Forms.PictureBox()
        Me.picF2BG09 = New System.Windows.Forms.PictureBox()
        Me.picF2BG08 = New System.Windows.Forms.PictureBox()
        Me.picF2BG07 = New System.Windows.Forms.PictureBox()
        Me.picF2BG06 = New System.Windows.Forms.PictureBox()
        Me.picF2BG05 = New System.Windows.Forms.PictureBox()
        Me.picF2BG04 = New System.Windows.Forms.PictureBox()
        Me.picF2BG03 = New System.Windows.Forms.PictureBox()
        Me.picF2BG02 = New System.Windows.Forms.PictureBox()
        Me.picF2BG01 = New System.Windows.Forms.PictureBox()
        Me.picF2BG00 = New System.Windows.Forms.PictureBox()
        Me.cmbHelipadScreenEnd = New System.Windows.Forms.ComboBox()
        Me.cmbHelipadScreenStart = New System.Windows.Forms.ComboBox()
        Me.lblScreenEnd = New System.Windows.Forms.Label()
        Me.lblScreenStart = New System.Windows.Forms.Label()
        Me.lblHelipadScreen = New System.Windows.Forms.Label()
        Me.lblHelipad3 = New System.Windows.Forms.Label()
        Me.lblHelipad2 = New System.Windows.Forms.Label()
        Me.picHeli2F = New System.Windows.Forms.PictureBox()
        Me.picHeli2E = New System.Windows.Forms.PictureBox()
        Me.picHeli2D = New System.Windows.Forms.PictureBox()
        Me.picHeli2C = New System.Windows.Forms.PictureBox()
        Me.picHeli2B = New System.Windows.Forms.PictureBox()
        Me.picHeli2A = New System.Windows.Forms.PictureBox()
        Me.picHeli29 = New System.Windows.Forms.PictureBox()
        Me.picHeli28 = New System.Windows.Forms.PictureBox()
        Me.picHeli27 = New System.Windows.Forms.PictureBox()
        Me.picHeli26 = New System.Windows.Forms.PictureBox()
        Me.picHeli25 = New System.Windows.Forms.PictureBox()
        Me.picHeli24 = New System.Windows.Forms.PictureBox()
        Me.picHeli23 = New System.Windows.Forms.PictureBox()
        Me.picHeli22 = New System.Windows.Forms.PictureBox()
        Me.picHeli21 = New System.Windows.Forms.PictureBox()
        Me.picHeli20 = New System.Windows.Forms.PictureBox()
        Me.picHeli1F = New System.Windows.Forms.PictureBox()
        Me.picHeli1E = New System.Windows.Forms.PictureBox()
        Me.picHeli1D = New System.Windows.Forms.PictureBox()
        Me.picHeli1C = New System.Windows.Forms.PictureBox()
        Me.picHeli1B = New System.Windows.Forms.PictureBox()
        Me.picHeli1A = New System.Windows.Forms.PictureBox()
        Me.picHeli19 = New System.Windows.Forms.PictureBox()
        Me.picHeli18 = New System.Windows.Forms.PictureBox()
        Me.picHeli17 = New System.Windows.Forms.PictureBox()
        Me.picHeli16 = New System.Windows.Forms.PictureBox()
        Me.picHeli15 = New System.Windows.Forms.PictureBox()
        Me.picHeli14 = New System.Windows.Forms.PictureBox()
        Me.picHeli13 = New System.Windows.Forms.PictureBox()
        Me.picHeli12 = New System.Windows.Forms.PictureBox()
        Me.picHeli11 = New System.Windows.Forms.PictureBox()
        Me.picHeli10 = New System.Windows.Forms.PictureBox()
        Me.picHeli0F = New System.Windows.Forms.PictureBox()
        Me.picHeli0E = New System.Windows.Forms.PictureBox()
        Me.picHeli0D = New System.Windows.Forms.PictureBox()
        Me.picHeli0C = New System.Windows.Forms.PictureBox()
        Me.picHeli0B = New System.Windows.Forms.PictureBox()
        Me.picHeli0A = New System.Windows.Forms.PictureBox()
        Me.picHeli09 = New System.Windows.Forms.PictureBox()
        Me.picHeli08 = New System.Windows.Forms.PictureBox()
        Me.picHeli07 = New System.Windows.Forms.PictureBox()
        Me.picHeli06 = New System.Windows.Forms.PictureBox()
        Me.picHeli05 = New System.Windows.Forms.PictureBox()
        Me.picHeli04 = New System.Windows.Forms.PictureBox()
        Me.picHeli03 = New System.Windows.Forms.PictureBox()
        Me.picHeli02 = New System.Windows.Forms.PictureBox()
        Me.picHeli01 = New System.Windows.Forms.PictureBox()
        Me.picHeli00 = New System.Windows.Forms.PictureBox()
        Me.lblHelipad1 = New System.Windows.Forms.Label()
        Me.picBG00 = New System.Windows.Forms.PictureBox()
        Me.lblSprite = New System.Windows.Forms.Label()
        Me.lblBG = New System.Windows.Forms.Label()
        Me.picSprite0F = New System.Windows.Forms.PictureBox()
        Me.picBG0F = New System.Windows.Forms.PictureBox()
        Me.picSprite0E = New System.Windows.Forms.PictureBox()
        Me.picBG01 = New System.Windows.Forms.PictureBox()
        Me.picSprite0D = New System.Windows.Forms.PictureBox()
        Me.picBG0E = New System.Windows.Forms.PictureBox()
        Me.picSprite0C = New System.Windows.Forms.PictureBox()
        Me.picBG02 = New System.Windows.Forms.PictureBox()
        Me.picSprite0B = New System.Windows.Forms.PictureBox()
        Me.picBG0D = New System.Windows.Forms.PictureBox()
        Me.picSprite0A = New System.Windows.Forms.PictureBox()
        Me.picBG03 = New System.Windows.Forms.PictureBox()
        Me.picSprite09 = New System.Windows.Forms.PictureBox()
        Me.picBG0C = New System.Windows.Forms.PictureBox()
        Me.picSprite08 = New System.Windows.Forms.PictureBox()
        Me.picBG04 = New System.Windows.Forms.PictureBox()
        Me.picSprite07 = New System.Windows.Forms.PictureBox()
        Me.picBG0B = New System.Windows.Forms.PictureBox()
        Me.picSprite06 = New System.Windows.Forms.PictureBox()
        Me.picBG05 = New System.Windows.Forms.PictureBox()
        Me.picSprite05 = New System.Windows.Forms.PictureBox()
        Me.picBG0A = New System.Windows.Forms.PictureBox()
        Me.picSprite04 = New System.Windows.Forms.PictureBox()
        Me.picBG06 = New System.Windows.Forms.PictureBox()
        Me.picSprite03 = New System.Windows.Forms.PictureBox()
        Me.picSprite02 = New System.Windows.Forms.PictureBox()
        Me.picBG09 = New System.Windows.Forms.PictureBox()
        Me.picSprite01 = New System.Windows.Forms.PictureBox()
        Me.picBG07 = New System.Windows.Forms.PictureBox()
        Me.picSprite00 = New System.Windows.Forms.PictureBox()
        Me.picBG08 = New System.Windows.Forms.PictureBox()
        Me.tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picBG10 = New System.Windows.Forms.PictureBox()
        Me.mnu = New System.Windows.Forms.MenuStrip()
        Me.tsmFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFileSaveas = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkGrayLines = New System.Windows.Forms.CheckBox()
        Me.radLevel6 = New clsRadioButton()
        Me.radLevel5 = New clsRadioButton()
        Me.radLevel4 = New clsRadioButton()
        Me.radLevel3 = New clsRadioButton()
        Me.radLevel2 = New clsRadioButton()
        Me.radLevel1 = New clsRadioButton()
        Me.pnlLevel.SuspendLayout()
        CType(Me.picLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpSelection.SuspendLayout()
        CType(Me.picSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLevel.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.tlpsubMain.SuspendLayout()
        Me.tlpTileAndObject.SuspendLayout()
        CType(Me.picObject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPalette.SuspendLayout()
        CType(Me.picF2Sprite0F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite0E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite0D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite0C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite0B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite0A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2Sprite00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG0F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG0E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG0D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG0C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG0B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG0A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picF2BG00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli2F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli2E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli2D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli2C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli2A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli1F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli1E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli1D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli1C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli1B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli1A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli0F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli0E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli0D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli0C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli0B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli0A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHeli00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite0F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG0F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite0E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite0D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG0E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite0C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite0B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG0D, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite0A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG0C, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG0B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG0A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSprite00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBG10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLevel
        '
        Me.pnlLevel.AutoScroll = True
        Me.pnlLevel.Controls.Add(Me.picLevel)
        Me.pnlLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLevel.Location = New System.Drawing.Point(2, 2)
        Me.pnlLevel.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlLevel.Name = "pnlLevel"
        Me.pnlLevel.Size = New System.Drawing.Size(536, 833)
        Me.pnlLevel.TabIndex = 1
        '
        'picLevel
        '
        Me.picLevel.Location = New System.Drawing.Point(0, 0)
        Me.picLevel.Margin = New System.Windows.Forms.Padding(2)
        Me.picLevel.Name = "picLevel"
        Me.picLevel.Size = New System.Drawing.Size(512, 3072)
        Me.picLevel.TabIndex = 0
        Me.picLevel.TabStop = False
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 540.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 710.0!))
        Me.tlpMain.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.tlpMain.Controls.Add(Me.tlpsubMain, 2, 0)
        Me.tlpMain.Controls.Add(Me.pnlLevel, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 24)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Size = New System.Drawing.Size(1419, 837)
        Me.tlpMain.TabIndex = 2
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grpSelection, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.grpLevel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpOptions, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(542, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(165, 833)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'grpSelection
        '
        Me.grpSelection.Controls.Add(Me.lblSpawnsAtBottom)
        Me.grpSelection.Controls.Add(Me.lblOddY)
        Me.grpSelection.Controls.Add(Me.lblObjectY)
        Me.grpSelection.Controls.Add(Me.lblObjectX)
        Me.grpSelection.Controls.Add(Me.lblObjectYLabel)
        Me.grpSelection.Controls.Add(Me.lblObjectXLabel)
        Me.grpSelection.Controls.Add(Me.picSelected)
        Me.grpSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelection.Location = New System.Drawing.Point(2, 302)
        Me.grpSelection.Margin = New System.Windows.Forms.Padding(2)
        Me.grpSelection.Name = "grpSelection"
        Me.grpSelection.Padding = New System.Windows.Forms.Padding(2)
        Me.grpSelection.Size = New System.Drawing.Size(161, 146)
        Me.grpSelection.TabIndex = 3
        Me.grpSelection.TabStop = False
        Me.grpSelection.Text = "Selection"
        '
        'lblSpawnsAtBottom
        '
        Me.lblSpawnsAtBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSpawnsAtBottom.Location = New System.Drawing.Point(80, 24)
        Me.lblSpawnsAtBottom.Name = "lblSpawnsAtBottom"
        Me.lblSpawnsAtBottom.Size = New System.Drawing.Size(76, 41)
        Me.lblSpawnsAtBottom.TabIndex = 8
        Me.lblSpawnsAtBottom.Text = "Spawns At Bottom"
        Me.lblSpawnsAtBottom.Visible = False
        '
        'lblOddY
        '
        Me.lblOddY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOddY.Location = New System.Drawing.Point(66, 98)
        Me.lblOddY.Name = "lblOddY"
        Me.lblOddY.Size = New System.Drawing.Size(90, 42)
        Me.lblOddY.TabIndex = 7
        Me.lblOddY.Text = "Odd Y - May Not Spawn"
        Me.lblOddY.Visible = False
        '
        'lblObjectY
        '
        Me.lblObjectY.AutoSize = True
        Me.lblObjectY.Location = New System.Drawing.Point(26, 122)
        Me.lblObjectY.Name = "lblObjectY"
        Me.lblObjectY.Size = New System.Drawing.Size(15, 16)
        Me.lblObjectY.TabIndex = 6
        Me.lblObjectY.Text = "0"
        '
        'lblObjectX
        '
        Me.lblObjectX.AutoSize = True
        Me.lblObjectX.Location = New System.Drawing.Point(26, 98)
        Me.lblObjectX.Name = "lblObjectX"
        Me.lblObjectX.Size = New System.Drawing.Size(15, 16)
        Me.lblObjectX.TabIndex = 5
        Me.lblObjectX.Text = "0"
        '
        'lblObjectYLabel
        '
        Me.lblObjectYLabel.AutoSize = True
        Me.lblObjectYLabel.Location = New System.Drawing.Point(8, 122)
        Me.lblObjectYLabel.Name = "lblObjectYLabel"
        Me.lblObjectYLabel.Size = New System.Drawing.Size(20, 16)
        Me.lblObjectYLabel.TabIndex = 4
        Me.lblObjectYLabel.Text = "Y:"
        '
        'lblObjectXLabel
        '
        Me.lblObjectXLabel.AutoSize = True
        Me.lblObjectXLabel.Location = New System.Drawing.Point(8, 98)
        Me.lblObjectXLabel.Name = "lblObjectXLabel"
        Me.lblObjectXLabel.Size = New System.Drawing.Size(19, 16)
        Me.lblObjectXLabel.TabIndex = 3
        Me.lblObjectXLabel.Text = "X:"
        '
        'picSelected
        '
        Me.picSelected.Location = New System.Drawing.Point(11, 24)
        Me.picSelected.Margin = New System.Windows.Forms.Padding(7, 203, 2, 2)
        Me.picSelected.Name = "picSelected"
        Me.picSelected.Size = New System.Drawing.Size(64, 64)
        Me.picSelected.TabIndex = 2
        Me.picSelected.TabStop = False
        '
        'grpLevel
        '
        Me.grpLevel.Controls.Add(Me.radLevel6)
        Me.grpLevel.Controls.Add(Me.radLevel5)
        Me.grpLevel.Controls.Add(Me.radLevel4)
        Me.grpLevel.Controls.Add(Me.radLevel3)
        Me.grpLevel.Controls.Add(Me.radLevel2)
        Me.grpLevel.Controls.Add(Me.radLevel1)
        Me.grpLevel.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLevel.Location = New System.Drawing.Point(2, 2)
        Me.grpLevel.Margin = New System.Windows.Forms.Padding(2)
        Me.grpLevel.Name = "grpLevel"
        Me.grpLevel.Padding = New System.Windows.Forms.Padding(2)
        Me.grpLevel.Size = New System.Drawing.Size(161, 150)
        Me.grpLevel.TabIndex = 5
        Me.grpLevel.TabStop = False
        Me.grpLevel.Text = "Current Level"
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.chkGrayLines)
        Me.grpOptions.Controls.Add(Me.chkGridLines)
        Me.grpOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOptions.Location = New System.Drawing.Point(2, 452)
        Me.grpOptions.Margin = New System.Windows.Forms.Padding(2)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Padding = New System.Windows.Forms.Padding(2)
        Me.grpOptions.Size = New System.Drawing.Size(161, 149)
        Me.grpOptions.TabIndex = 6
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'chkGridLines
        '
        Me.chkGridLines.AutoSize = True
        Me.chkGridLines.Location = New System.Drawing.Point(7, 18)
        Me.chkGridLines.Margin = New System.Windows.Forms.Padding(2)
        Me.chkGridLines.Name = "chkGridLines"
        Me.chkGridLines.Size = New System.Drawing.Size(123, 20)
        Me.chkGridLines.TabIndex = 0
        Me.chkGridLines.Text = "Level Grid Lines"
        Me.chkGridLines.UseVisualStyleBackColor = True
        '
        'tlpsubMain
        '
        Me.tlpsubMain.ColumnCount = 1
        Me.tlpsubMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpsubMain.Controls.Add(Me.tlpTileAndObject, 0, 0)
        Me.tlpsubMain.Controls.Add(Me.grpPalette, 0, 1)
        Me.tlpsubMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpsubMain.Location = New System.Drawing.Point(711, 2)
        Me.tlpsubMain.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpsubMain.Name = "tlpsubMain"
        Me.tlpsubMain.RowCount = 2
        Me.tlpsubMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.33112!))
        Me.tlpsubMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.66888!))
        Me.tlpsubMain.Size = New System.Drawing.Size(706, 833)
        Me.tlpsubMain.TabIndex = 20
        '
        'tlpTileAndObject
        '
        Me.tlpTileAndObject.ColumnCount = 2
        Me.tlpTileAndObject.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTileAndObject.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTileAndObject.Controls.Add(Me.picObject, 1, 0)
        Me.tlpTileAndObject.Controls.Add(Me.picTile, 0, 0)
        Me.tlpTileAndObject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpTileAndObject.Location = New System.Drawing.Point(2, 2)
        Me.tlpTileAndObject.Margin = New System.Windows.Forms.Padding(2)
        Me.tlpTileAndObject.Name = "tlpTileAndObject"
        Me.tlpTileAndObject.RowCount = 1
        Me.tlpTileAndObject.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpTileAndObject.Size = New System.Drawing.Size(702, 623)
        Me.tlpTileAndObject.TabIndex = 0
        '
        'picObject
        '
        Me.picObject.Location = New System.Drawing.Point(366, 2)
        Me.picObject.Margin = New System.Windows.Forms.Padding(15, 2, 2, 2)
        Me.picObject.Name = "picObject"
        Me.picObject.Size = New System.Drawing.Size(256, 603)
        Me.picObject.TabIndex = 5
        Me.picObject.TabStop = False
        '
        'picTile
        '
        Me.picTile.Location = New System.Drawing.Point(15, 2)
        Me.picTile.Margin = New System.Windows.Forms.Padding(15, 2, 2, 2)
        Me.picTile.Name = "picTile"
        Me.picTile.Size = New System.Drawing.Size(256, 603)
        Me.picTile.TabIndex = 3
        Me.picTile.TabStop = False
        '
        'grpPalette
        '
        Me.grpPalette.Controls.Add(Me.lblF2Sprite)
        Me.grpPalette.Controls.Add(Me.picF2Sprite0F)
        Me.grpPalette.Controls.Add(Me.picF2Sprite0E)
        Me.grpPalette.Controls.Add(Me.picF2Sprite0D)
        Me.grpPalette.Controls.Add(Me.picF2Sprite0C)
        Me.grpPalette.Controls.Add(Me.picF2Sprite0B)
        Me.grpPalette.Controls.Add(Me.picF2Sprite0A)
        Me.grpPalette.Controls.Add(Me.picF2Sprite09)
        Me.grpPalette.Controls.Add(Me.picF2Sprite08)
        Me.grpPalette.Controls.Add(Me.picF2Sprite07)
        Me.grpPalette.Controls.Add(Me.picF2Sprite06)
        Me.grpPalette.Controls.Add(Me.picF2Sprite05)
        Me.grpPalette.Controls.Add(Me.picF2Sprite04)
        Me.grpPalette.Controls.Add(Me.picF2Sprite03)
        Me.grpPalette.Controls.Add(Me.picF2Sprite02)
        Me.grpPalette.Controls.Add(Me.picF2Sprite01)
        Me.grpPalette.Controls.Add(Me.picF2Sprite00)
        Me.grpPalette.Controls.Add(Me.lblF2BG)
        Me.grpPalette.Controls.Add(Me.picF2BG0F)
        Me.grpPalette.Controls.Add(Me.picF2BG0E)
        Me.grpPalette.Controls.Add(Me.picF2BG0D)
        Me.grpPalette.Controls.Add(Me.picF2BG0C)
        Me.grpPalette.Controls.Add(Me.picF2BG0B)
        Me.grpPalette.Controls.Add(Me.picF2BG0A)
        Me.grpPalette.Controls.Add(Me.picF2BG09)
        Me.grpPalette.Controls.Add(Me.picF2BG08)
        Me.grpPalette.Controls.Add(Me.picF2BG07)
        Me.grpPalette.Controls.Add(Me.picF2BG06)
        Me.grpPalette.Controls.Add(Me.picF2BG05)
        Me.grpPalette.Controls.Add(Me.picF2BG04)
        Me.grpPalette.Controls.Add(Me.picF2BG03)
        Me.grpPalette.Controls.Add(Me.picF2BG02)
        Me.grpPalette.Controls.Add(Me.picF2BG01)
        Me.grpPalette.Controls.Add(Me.picF2BG00)
        Me.grpPalette.Controls.Add(Me.cmbHelipadScreenEnd)
        Me.grpPalette.Controls.Add(Me.cmbHelipadScreenStart)
        Me.grpPalette.Controls.Add(Me.lblScreenEnd)
        Me.grpPalette.Controls.Add(Me.lblScreenStart)
        Me.grpPalette.Controls.Add(Me.lblHelipadScreen)
        Me.grpPalette.Controls.Add(Me.lblHelipad3)
        Me.grpPalette.Controls.Add(Me.lblHelipad2)
        Me.grpPalette.Controls.Add(Me.picHeli2F)
        Me.grpPalette.Controls.Add(Me.picHeli2E)
        Me.grpPalette.Controls.Add(Me.picHeli2D)
        Me.grpPalette.Controls.Add(Me.picHeli2C)
        Me.grpPalette.Controls.Add(Me.picHeli2B)
        Me.grpPalette.Controls.Add(Me.picHeli2A)
        Me.grpPalette.Controls.Add(Me.picHeli29)
        Me.grpPalette.Controls.Add(Me.picHeli28)
        Me.grpPalette.Controls.Add(Me.picHeli27)
        Me.grpPalette.Controls.Add(Me.picHeli26)
        Me.grpPalette.Controls.Add(Me.picHeli25)
        Me.grpPalette.Controls.Add(Me.picHeli24)
        Me.grpPalette.Controls.Add(Me.picHeli23)
        Me.grpPalette.Controls.Add(Me.picHeli22)
        Me.grpPalette.Controls.Add(Me.picHeli21)
        Me.grpPalette.Controls.Add(Me.picHeli20)
        Me.grpPalette.Controls.Add(Me.picHeli1F)
        Me.grpPalette.Controls.Add(Me.picHeli1E)
        Me.grpPalette.Controls.Add(Me.picHeli1D)
        Me.grpPalette.Controls.Add(Me.picHeli1C)
        Me.grpPalette.Controls.Add(Me.picHeli1B)
        Me.grpPalette.Controls.Add(Me.picHeli1A)
        Me.grpPalette.Controls.Add(Me.picHeli19)
        Me.grpPalette.Controls.Add(Me.picHeli18)
        Me.grpPalette.Controls.Add(Me.picHeli17)
        Me.grpPalette.Controls.Add(Me.picHeli16)
        Me.grpPalette.Controls.Add(Me.picHeli15)
        Me.grpPalette.Controls.Add(Me.picHeli14)
        Me.grpPalette.Controls.Add(Me.picHeli13)
        Me.grpPalette.Controls.Add(Me.picHeli12)
        Me.grpPalette.Controls.Add(Me.picHeli11)
        Me.grpPalette.Controls.Add(Me.picHeli10)
        Me.grpPalette.Controls.Add(Me.picHeli0F)
        Me.grpPalette.Controls.Add(Me.picHeli0E)
        Me.grpPalette.Controls.Add(Me.picHeli0D)
        Me.grpPalette.Controls.Add(Me.picHeli0C)
        Me.grpPalette.Controls.Add(Me.picHeli0B)
        Me.grpPalette.Controls.Add(Me.picHeli0A)
        Me.grpPalette.Controls.Add(Me.picHeli09)
        Me.grpPalette.Controls.Add(Me.picHeli08)
        Me.grpPalette.Controls.Add(Me.picHeli07)
        Me.grpPalette.Controls.Add(Me.picHeli06)
        Me.grpPalette.Controls.Add(Me.picHeli05)
        Me.grpPalette.Controls.Add(Me.picHeli04)
        Me.grpPalette.Controls.Add(Me.picHeli03)
        Me.grpPalette.Controls.Add(Me.picHeli02)
        Me.grpPalette.Controls.Add(Me.picHeli01)
        Me.grpPalette.Controls.Add(Me.picHeli00)
        Me.grpPalette.Controls.Add(Me.lblHelipad1)
        Me.grpPalette.Controls.Add(Me.picBG00)
        Me.grpPalette.Controls.Add(Me.lblSprite)
        Me.grpPalette.Controls.Add(Me.lblBG)
        Me.grpPalette.Controls.Add(Me.picSprite0F)
        Me.grpPalette.Controls.Add(Me.picBG0F)
        Me.grpPalette.Controls.Add(Me.picSprite0E)
        Me.grpPalette.Controls.Add(Me.picBG01)
        Me.grpPalette.Controls.Add(Me.picSprite0D)
        Me.grpPalette.Controls.Add(Me.picBG0E)
        Me.grpPalette.Controls.Add(Me.picSprite0C)
        Me.grpPalette.Controls.Add(Me.picBG02)
        Me.grpPalette.Controls.Add(Me.picSprite0B)
        Me.grpPalette.Controls.Add(Me.picBG0D)
        Me.grpPalette.Controls.Add(Me.picSprite0A)
        Me.grpPalette.Controls.Add(Me.picBG03)
        Me.grpPalette.Controls.Add(Me.picSprite09)
        Me.grpPalette.Controls.Add(Me.picBG0C)
        Me.grpPalette.Controls.Add(Me.picSprite08)
        Me.grpPalette.Controls.Add(Me.picBG04)
        Me.grpPalette.Controls.Add(Me.picSprite07)
        Me.grpPalette.Controls.Add(Me.picBG0B)
        Me.grpPalette.Controls.Add(Me.picSprite06)
        Me.grpPalette.Controls.Add(Me.picBG05)
        Me.grpPalette.Controls.Add(Me.picSprite05)
        Me.grpPalette.Controls.Add(Me.picBG0A)
        Me.grpPalette.Controls.Add(Me.picSprite04)
        Me.grpPalette.Controls.Add(Me.picBG06)
        Me.grpPalette.Controls.Add(Me.picSprite03)
        Me.grpPalette.Controls.Add(Me.picSprite02)
        Me.grpPalette.Controls.Add(Me.picBG09)
        Me.grpPalette.Controls.Add(Me.picSprite01)
        Me.grpPalette.Controls.Add(Me.picBG07)
        Me.grpPalette.Controls.Add(Me.picSprite00)
        Me.grpPalette.Controls.Add(Me.picBG08)
        Me.grpPalette.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpPalette.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPalette.Location = New System.Drawing.Point(2, 627)
        Me.grpPalette.Margin = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.grpPalette.Name = "grpPalette"
        Me.grpPalette.Padding = New System.Windows.Forms.Padding(2)
        Me.grpPalette.Size = New System.Drawing.Size(702, 204)
        Me.grpPalette.TabIndex = 6
        Me.grpPalette.TabStop = False
        Me.grpPalette.Text = "Palettes"
        '
        'lblF2Sprite
        '
        Me.lblF2Sprite.Location = New System.Drawing.Point(4, 91)
        Me.lblF2Sprite.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblF2Sprite.Name = "lblF2Sprite"
        Me.lblF2Sprite.Size = New System.Drawing.Size(75, 21)
        Me.lblF2Sprite.TabIndex = 125
        Me.lblF2Sprite.Text = "Sprite F2"
        Me.lblF2Sprite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picF2Sprite0F
        '
        Me.picF2Sprite0F.Location = New System.Drawing.Point(520, 91)
        Me.picF2Sprite0F.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite0F.Name = "picF2Sprite0F"
        Me.picF2Sprite0F.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite0F.TabIndex = 124
        Me.picF2Sprite0F.TabStop = False
        '
        'picF2Sprite0E
        '
        Me.picF2Sprite0E.Location = New System.Drawing.Point(494, 91)
        Me.picF2Sprite0E.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite0E.Name = "picF2Sprite0E"
        Me.picF2Sprite0E.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite0E.TabIndex = 123
        Me.picF2Sprite0E.TabStop = False
        '
        'picF2Sprite0D
        '
        Me.picF2Sprite0D.Location = New System.Drawing.Point(468, 91)
        Me.picF2Sprite0D.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite0D.Name = "picF2Sprite0D"
        Me.picF2Sprite0D.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite0D.TabIndex = 122
        Me.picF2Sprite0D.TabStop = False
        '
        'picF2Sprite0C
        '
        Me.picF2Sprite0C.Location = New System.Drawing.Point(442, 91)
        Me.picF2Sprite0C.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite0C.Name = "picF2Sprite0C"
        Me.picF2Sprite0C.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite0C.TabIndex = 121
        Me.picF2Sprite0C.TabStop = False
        '
        'picF2Sprite0B
        '
        Me.picF2Sprite0B.Location = New System.Drawing.Point(405, 91)
        Me.picF2Sprite0B.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite0B.Name = "picF2Sprite0B"
        Me.picF2Sprite0B.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite0B.TabIndex = 120
        Me.picF2Sprite0B.TabStop = False
        '
        'picF2Sprite0A
        '
        Me.picF2Sprite0A.Location = New System.Drawing.Point(379, 91)
        Me.picF2Sprite0A.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite0A.Name = "picF2Sprite0A"
        Me.picF2Sprite0A.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite0A.TabIndex = 119
        Me.picF2Sprite0A.TabStop = False
        '
        'picF2Sprite09
        '
        Me.picF2Sprite09.Location = New System.Drawing.Point(353, 91)
        Me.picF2Sprite09.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite09.Name = "picF2Sprite09"
        Me.picF2Sprite09.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite09.TabIndex = 118
        Me.picF2Sprite09.TabStop = False
        '
        'picF2Sprite08
        '
        Me.picF2Sprite08.Location = New System.Drawing.Point(327, 91)
        Me.picF2Sprite08.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite08.Name = "picF2Sprite08"
        Me.picF2Sprite08.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite08.TabIndex = 117
        Me.picF2Sprite08.TabStop = False
        '
        'picF2Sprite07
        '
        Me.picF2Sprite07.Location = New System.Drawing.Point(289, 91)
        Me.picF2Sprite07.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite07.Name = "picF2Sprite07"
        Me.picF2Sprite07.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite07.TabIndex = 116
        Me.picF2Sprite07.TabStop = False
        '
        'picF2Sprite06
        '
        Me.picF2Sprite06.Location = New System.Drawing.Point(263, 91)
        Me.picF2Sprite06.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite06.Name = "picF2Sprite06"
        Me.picF2Sprite06.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite06.TabIndex = 115
        Me.picF2Sprite06.TabStop = False
        '
        'picF2Sprite05
        '
        Me.picF2Sprite05.Location = New System.Drawing.Point(237, 91)
        Me.picF2Sprite05.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite05.Name = "picF2Sprite05"
        Me.picF2Sprite05.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite05.TabIndex = 114
        Me.picF2Sprite05.TabStop = False
        '
        'picF2Sprite04
        '
        Me.picF2Sprite04.Location = New System.Drawing.Point(211, 91)
        Me.picF2Sprite04.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite04.Name = "picF2Sprite04"
        Me.picF2Sprite04.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite04.TabIndex = 113
        Me.picF2Sprite04.TabStop = False
        '
        'picF2Sprite03
        '
        Me.picF2Sprite03.Location = New System.Drawing.Point(172, 91)
        Me.picF2Sprite03.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite03.Name = "picF2Sprite03"
        Me.picF2Sprite03.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite03.TabIndex = 112
        Me.picF2Sprite03.TabStop = False
        '
        'picF2Sprite02
        '
        Me.picF2Sprite02.Location = New System.Drawing.Point(145, 91)
        Me.picF2Sprite02.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite02.Name = "picF2Sprite02"
        Me.picF2Sprite02.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite02.TabIndex = 111
        Me.picF2Sprite02.TabStop = False
        '
        'picF2Sprite01
        '
        Me.picF2Sprite01.Location = New System.Drawing.Point(118, 91)
        Me.picF2Sprite01.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite01.Name = "picF2Sprite01"
        Me.picF2Sprite01.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite01.TabIndex = 110
        Me.picF2Sprite01.TabStop = False
        '
        'picF2Sprite00
        '
        Me.picF2Sprite00.Location = New System.Drawing.Point(92, 91)
        Me.picF2Sprite00.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2Sprite00.Name = "picF2Sprite00"
        Me.picF2Sprite00.Size = New System.Drawing.Size(24, 24)
        Me.picF2Sprite00.TabIndex = 109
        Me.picF2Sprite00.TabStop = False
        '
        'lblF2BG
        '
        Me.lblF2BG.Location = New System.Drawing.Point(3, 41)
        Me.lblF2BG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblF2BG.Name = "lblF2BG"
        Me.lblF2BG.Size = New System.Drawing.Size(75, 21)
        Me.lblF2BG.TabIndex = 108
        Me.lblF2BG.Text = "BG F2"
        Me.lblF2BG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picF2BG0F
        '
        Me.picF2BG0F.Location = New System.Drawing.Point(520, 39)
        Me.picF2BG0F.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG0F.Name = "picF2BG0F"
        Me.picF2BG0F.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG0F.TabIndex = 107
        Me.picF2BG0F.TabStop = False
        '
        'picF2BG0E
        '
        Me.picF2BG0E.Location = New System.Drawing.Point(494, 39)
        Me.picF2BG0E.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG0E.Name = "picF2BG0E"
        Me.picF2BG0E.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG0E.TabIndex = 106
        Me.picF2BG0E.TabStop = False
        '
        'picF2BG0D
        '
        Me.picF2BG0D.Location = New System.Drawing.Point(468, 39)
        Me.picF2BG0D.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG0D.Name = "picF2BG0D"
        Me.picF2BG0D.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG0D.TabIndex = 105
        Me.picF2BG0D.TabStop = False
        '
        'picF2BG0C
        '
        Me.picF2BG0C.Location = New System.Drawing.Point(442, 39)
        Me.picF2BG0C.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG0C.Name = "picF2BG0C"
        Me.picF2BG0C.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG0C.TabIndex = 104
        Me.picF2BG0C.TabStop = False
        '
        'picF2BG0B
        '
        Me.picF2BG0B.Location = New System.Drawing.Point(405, 39)
        Me.picF2BG0B.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG0B.Name = "picF2BG0B"
        Me.picF2BG0B.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG0B.TabIndex = 103
        Me.picF2BG0B.TabStop = False
        '
        'picF2BG0A
        '
        Me.picF2BG0A.Location = New System.Drawing.Point(379, 39)
        Me.picF2BG0A.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG0A.Name = "picF2BG0A"
        Me.picF2BG0A.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG0A.TabIndex = 102
        Me.picF2BG0A.TabStop = False
        '
        'picF2BG09
        '
        Me.picF2BG09.Location = New System.Drawing.Point(353, 39)
        Me.picF2BG09.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG09.Name = "picF2BG09"
        Me.picF2BG09.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG09.TabIndex = 101
        Me.picF2BG09.TabStop = False
        '
        'picF2BG08
        '
        Me.picF2BG08.Location = New System.Drawing.Point(327, 39)
        Me.picF2BG08.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG08.Name = "picF2BG08"
        Me.picF2BG08.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG08.TabIndex = 100
        Me.picF2BG08.TabStop = False
        '
        'picF2BG07
        '
        Me.picF2BG07.Location = New System.Drawing.Point(289, 39)
        Me.picF2BG07.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG07.Name = "picF2BG07"
        Me.picF2BG07.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG07.TabIndex = 99
        Me.picF2BG07.TabStop = False
        '
        'picF2BG06
        '
        Me.picF2BG06.Location = New System.Drawing.Point(263, 39)
        Me.picF2BG06.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG06.Name = "picF2BG06"
        Me.picF2BG06.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG06.TabIndex = 98
        Me.picF2BG06.TabStop = False
        '
        'picF2BG05
        '
        Me.picF2BG05.Location = New System.Drawing.Point(237, 39)
        Me.picF2BG05.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG05.Name = "picF2BG05"
        Me.picF2BG05.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG05.TabIndex = 97
        Me.picF2BG05.TabStop = False
        '
        'picF2BG04
        '
        Me.picF2BG04.Location = New System.Drawing.Point(211, 39)
        Me.picF2BG04.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG04.Name = "picF2BG04"
        Me.picF2BG04.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG04.TabIndex = 96
        Me.picF2BG04.TabStop = False
        '
        'picF2BG03
        '
        Me.picF2BG03.Location = New System.Drawing.Point(172, 39)
        Me.picF2BG03.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG03.Name = "picF2BG03"
        Me.picF2BG03.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG03.TabIndex = 95
        Me.picF2BG03.TabStop = False
        '
        'picF2BG02
        '
        Me.picF2BG02.Location = New System.Drawing.Point(145, 39)
        Me.picF2BG02.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG02.Name = "picF2BG02"
        Me.picF2BG02.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG02.TabIndex = 94
        Me.picF2BG02.TabStop = False
        '
        'picF2BG01
        '
        Me.picF2BG01.Location = New System.Drawing.Point(118, 39)
        Me.picF2BG01.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG01.Name = "picF2BG01"
        Me.picF2BG01.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG01.TabIndex = 93
        Me.picF2BG01.TabStop = False
        '
        'picF2BG00
        '
        Me.picF2BG00.Location = New System.Drawing.Point(92, 39)
        Me.picF2BG00.Margin = New System.Windows.Forms.Padding(2)
        Me.picF2BG00.Name = "picF2BG00"
        Me.picF2BG00.Size = New System.Drawing.Size(24, 24)
        Me.picF2BG00.TabIndex = 92
        Me.picF2BG00.TabStop = False
        '
        'cmbHelipadScreenEnd
        '
        Me.cmbHelipadScreenEnd.FormattingEnabled = True
        Me.cmbHelipadScreenEnd.Location = New System.Drawing.Point(637, 169)
        Me.cmbHelipadScreenEnd.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbHelipadScreenEnd.Name = "cmbHelipadScreenEnd"
        Me.cmbHelipadScreenEnd.Size = New System.Drawing.Size(45, 24)
        Me.cmbHelipadScreenEnd.TabIndex = 91
        '
        'cmbHelipadScreenStart
        '
        Me.cmbHelipadScreenStart.FormattingEnabled = True
        Me.cmbHelipadScreenStart.Location = New System.Drawing.Point(571, 169)
        Me.cmbHelipadScreenStart.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbHelipadScreenStart.Name = "cmbHelipadScreenStart"
        Me.cmbHelipadScreenStart.Size = New System.Drawing.Size(45, 24)
        Me.cmbHelipadScreenStart.TabIndex = 90
        '
        'lblScreenEnd
        '
        Me.lblScreenEnd.AutoSize = True
        Me.lblScreenEnd.Location = New System.Drawing.Point(645, 151)
        Me.lblScreenEnd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScreenEnd.Name = "lblScreenEnd"
        Me.lblScreenEnd.Size = New System.Drawing.Size(32, 16)
        Me.lblScreenEnd.TabIndex = 89
        Me.lblScreenEnd.Text = "End"
        '
        'lblScreenStart
        '
        Me.lblScreenStart.AutoSize = True
        Me.lblScreenStart.Location = New System.Drawing.Point(576, 151)
        Me.lblScreenStart.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScreenStart.Name = "lblScreenStart"
        Me.lblScreenStart.Size = New System.Drawing.Size(35, 16)
        Me.lblScreenStart.TabIndex = 88
        Me.lblScreenStart.Text = "Start"
        '
        'lblHelipadScreen
        '
        Me.lblHelipadScreen.Location = New System.Drawing.Point(571, 104)
        Me.lblHelipadScreen.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHelipadScreen.Name = "lblHelipadScreen"
        Me.lblHelipadScreen.Size = New System.Drawing.Size(114, 42)
        Me.lblHelipadScreen.TabIndex = 87
        Me.lblHelipadScreen.Text = "Helipad Palette Flash Screen"
        Me.lblHelipadScreen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHelipad3
        '
        Me.lblHelipad3.Location = New System.Drawing.Point(6, 180)
        Me.lblHelipad3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHelipad3.Name = "lblHelipad3"
        Me.lblHelipad3.Size = New System.Drawing.Size(75, 21)
        Me.lblHelipad3.TabIndex = 85
        Me.lblHelipad3.Text = "Helipad 3"
        '
        'lblHelipad2
        '
        Me.lblHelipad2.Location = New System.Drawing.Point(6, 151)
        Me.lblHelipad2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHelipad2.Name = "lblHelipad2"
        Me.lblHelipad2.Size = New System.Drawing.Size(75, 21)
        Me.lblHelipad2.TabIndex = 84
        Me.lblHelipad2.Text = "Helipad 2"
        '
        'picHeli2F
        '
        Me.picHeli2F.Location = New System.Drawing.Point(520, 175)
        Me.picHeli2F.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli2F.Name = "picHeli2F"
        Me.picHeli2F.Size = New System.Drawing.Size(24, 25)
        Me.picHeli2F.TabIndex = 83
        Me.picHeli2F.TabStop = False
        '
        'picHeli2E
        '
        Me.picHeli2E.Location = New System.Drawing.Point(494, 175)
        Me.picHeli2E.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli2E.Name = "picHeli2E"
        Me.picHeli2E.Size = New System.Drawing.Size(24, 25)
        Me.picHeli2E.TabIndex = 82
        Me.picHeli2E.TabStop = False
        '
        'picHeli2D
        '
        Me.picHeli2D.Location = New System.Drawing.Point(468, 175)
        Me.picHeli2D.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli2D.Name = "picHeli2D"
        Me.picHeli2D.Size = New System.Drawing.Size(24, 25)
        Me.picHeli2D.TabIndex = 81
        Me.picHeli2D.TabStop = False
        '
        'picHeli2C
        '
        Me.picHeli2C.Location = New System.Drawing.Point(442, 175)
        Me.picHeli2C.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli2C.Name = "picHeli2C"
        Me.picHeli2C.Size = New System.Drawing.Size(24, 25)
        Me.picHeli2C.TabIndex = 80
        Me.picHeli2C.TabStop = False
        '
        'picHeli2B
        '
        Me.picHeli2B.Location = New System.Drawing.Point(405, 175)
        Me.picHeli2B.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli2B.Name = "picHeli2B"
        Me.picHeli2B.Size = New System.Drawing.Size(24, 25)
        Me.picHeli2B.TabIndex = 79
        Me.picHeli2B.TabStop = False
        '
        'picHeli2A
        '
        Me.picHeli2A.Location = New System.Drawing.Point(379, 175)
        Me.picHeli2A.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli2A.Name = "picHeli2A"
        Me.picHeli2A.Size = New System.Drawing.Size(24, 25)
        Me.picHeli2A.TabIndex = 78
        Me.picHeli2A.TabStop = False
        '
        'picHeli29
        '
        Me.picHeli29.Location = New System.Drawing.Point(353, 175)
        Me.picHeli29.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli29.Name = "picHeli29"
        Me.picHeli29.Size = New System.Drawing.Size(24, 25)
        Me.picHeli29.TabIndex = 77
        Me.picHeli29.TabStop = False
        '
        'picHeli28
        '
        Me.picHeli28.Location = New System.Drawing.Point(327, 175)
        Me.picHeli28.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli28.Name = "picHeli28"
        Me.picHeli28.Size = New System.Drawing.Size(24, 25)
        Me.picHeli28.TabIndex = 76
        Me.picHeli28.TabStop = False
        '
        'picHeli27
        '
        Me.picHeli27.Location = New System.Drawing.Point(289, 175)
        Me.picHeli27.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli27.Name = "picHeli27"
        Me.picHeli27.Size = New System.Drawing.Size(24, 25)
        Me.picHeli27.TabIndex = 75
        Me.picHeli27.TabStop = False
        '
        'picHeli26
        '
        Me.picHeli26.Location = New System.Drawing.Point(263, 175)
        Me.picHeli26.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli26.Name = "picHeli26"
        Me.picHeli26.Size = New System.Drawing.Size(24, 25)
        Me.picHeli26.TabIndex = 74
        Me.picHeli26.TabStop = False
        '
        'picHeli25
        '
        Me.picHeli25.Location = New System.Drawing.Point(237, 175)
        Me.picHeli25.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli25.Name = "picHeli25"
        Me.picHeli25.Size = New System.Drawing.Size(24, 25)
        Me.picHeli25.TabIndex = 73
        Me.picHeli25.TabStop = False
        '
        'picHeli24
        '
        Me.picHeli24.Location = New System.Drawing.Point(211, 175)
        Me.picHeli24.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli24.Name = "picHeli24"
        Me.picHeli24.Size = New System.Drawing.Size(24, 25)
        Me.picHeli24.TabIndex = 72
        Me.picHeli24.TabStop = False
        '
        'picHeli23
        '
        Me.picHeli23.Location = New System.Drawing.Point(172, 175)
        Me.picHeli23.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli23.Name = "picHeli23"
        Me.picHeli23.Size = New System.Drawing.Size(24, 25)
        Me.picHeli23.TabIndex = 71
        Me.picHeli23.TabStop = False
        '
        'picHeli22
        '
        Me.picHeli22.Location = New System.Drawing.Point(145, 175)
        Me.picHeli22.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli22.Name = "picHeli22"
        Me.picHeli22.Size = New System.Drawing.Size(24, 25)
        Me.picHeli22.TabIndex = 70
        Me.picHeli22.TabStop = False
        '
        'picHeli21
        '
        Me.picHeli21.Location = New System.Drawing.Point(118, 175)
        Me.picHeli21.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli21.Name = "picHeli21"
        Me.picHeli21.Size = New System.Drawing.Size(24, 25)
        Me.picHeli21.TabIndex = 69
        Me.picHeli21.TabStop = False
        '
        'picHeli20
        '
        Me.picHeli20.Location = New System.Drawing.Point(92, 175)
        Me.picHeli20.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli20.Name = "picHeli20"
        Me.picHeli20.Size = New System.Drawing.Size(24, 25)
        Me.picHeli20.TabIndex = 68
        Me.picHeli20.TabStop = False
        '
        'picHeli1F
        '
        Me.picHeli1F.Location = New System.Drawing.Point(520, 149)
        Me.picHeli1F.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli1F.Name = "picHeli1F"
        Me.picHeli1F.Size = New System.Drawing.Size(24, 24)
        Me.picHeli1F.TabIndex = 67
        Me.picHeli1F.TabStop = False
        '
        'picHeli1E
        '
        Me.picHeli1E.Location = New System.Drawing.Point(494, 149)
        Me.picHeli1E.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli1E.Name = "picHeli1E"
        Me.picHeli1E.Size = New System.Drawing.Size(24, 24)
        Me.picHeli1E.TabIndex = 66
        Me.picHeli1E.TabStop = False
        '
        'picHeli1D
        '
        Me.picHeli1D.Location = New System.Drawing.Point(468, 149)
        Me.picHeli1D.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli1D.Name = "picHeli1D"
        Me.picHeli1D.Size = New System.Drawing.Size(24, 24)
        Me.picHeli1D.TabIndex = 65
        Me.picHeli1D.TabStop = False
        '
        'picHeli1C
        '
        Me.picHeli1C.Location = New System.Drawing.Point(442, 149)
        Me.picHeli1C.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli1C.Name = "picHeli1C"
        Me.picHeli1C.Size = New System.Drawing.Size(24, 24)
        Me.picHeli1C.TabIndex = 64
        Me.picHeli1C.TabStop = False
        '
        'picHeli1B
        '
        Me.picHeli1B.Location = New System.Drawing.Point(405, 149)
        Me.picHeli1B.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli1B.Name = "picHeli1B"
        Me.picHeli1B.Size = New System.Drawing.Size(24, 24)
        Me.picHeli1B.TabIndex = 63
        Me.picHeli1B.TabStop = False
        '
        'picHeli1A
        '
        Me.picHeli1A.Location = New System.Drawing.Point(379, 149)
        Me.picHeli1A.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli1A.Name = "picHeli1A"
        Me.picHeli1A.Size = New System.Drawing.Size(24, 24)
        Me.picHeli1A.TabIndex = 62
        Me.picHeli1A.TabStop = False
        '
        'picHeli19
        '
        Me.picHeli19.Location = New System.Drawing.Point(353, 149)
        Me.picHeli19.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli19.Name = "picHeli19"
        Me.picHeli19.Size = New System.Drawing.Size(24, 24)
        Me.picHeli19.TabIndex = 61
        Me.picHeli19.TabStop = False
        '
        'picHeli18
        '
        Me.picHeli18.Location = New System.Drawing.Point(327, 149)
        Me.picHeli18.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli18.Name = "picHeli18"
        Me.picHeli18.Size = New System.Drawing.Size(24, 24)
        Me.picHeli18.TabIndex = 60
        Me.picHeli18.TabStop = False
        '
        'picHeli17
        '
        Me.picHeli17.Location = New System.Drawing.Point(289, 149)
        Me.picHeli17.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli17.Name = "picHeli17"
        Me.picHeli17.Size = New System.Drawing.Size(24, 24)
        Me.picHeli17.TabIndex = 59
        Me.picHeli17.TabStop = False
        '
        'picHeli16
        '
        Me.picHeli16.Location = New System.Drawing.Point(263, 149)
        Me.picHeli16.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli16.Name = "picHeli16"
        Me.picHeli16.Size = New System.Drawing.Size(24, 24)
        Me.picHeli16.TabIndex = 58
        Me.picHeli16.TabStop = False
        '
        'picHeli15
        '
        Me.picHeli15.Location = New System.Drawing.Point(237, 149)
        Me.picHeli15.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli15.Name = "picHeli15"
        Me.picHeli15.Size = New System.Drawing.Size(24, 24)
        Me.picHeli15.TabIndex = 57
        Me.picHeli15.TabStop = False
        '
        'picHeli14
        '
        Me.picHeli14.Location = New System.Drawing.Point(211, 149)
        Me.picHeli14.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli14.Name = "picHeli14"
        Me.picHeli14.Size = New System.Drawing.Size(24, 24)
        Me.picHeli14.TabIndex = 56
        Me.picHeli14.TabStop = False
        '
        'picHeli13
        '
        Me.picHeli13.Location = New System.Drawing.Point(172, 149)
        Me.picHeli13.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli13.Name = "picHeli13"
        Me.picHeli13.Size = New System.Drawing.Size(24, 24)
        Me.picHeli13.TabIndex = 55
        Me.picHeli13.TabStop = False
        '
        'picHeli12
        '
        Me.picHeli12.Location = New System.Drawing.Point(145, 149)
        Me.picHeli12.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli12.Name = "picHeli12"
        Me.picHeli12.Size = New System.Drawing.Size(24, 24)
        Me.picHeli12.TabIndex = 54
        Me.picHeli12.TabStop = False
        '
        'picHeli11
        '
        Me.picHeli11.Location = New System.Drawing.Point(118, 149)
        Me.picHeli11.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli11.Name = "picHeli11"
        Me.picHeli11.Size = New System.Drawing.Size(24, 24)
        Me.picHeli11.TabIndex = 53
        Me.picHeli11.TabStop = False
        '
        'picHeli10
        '
        Me.picHeli10.Location = New System.Drawing.Point(92, 149)
        Me.picHeli10.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli10.Name = "picHeli10"
        Me.picHeli10.Size = New System.Drawing.Size(24, 24)
        Me.picHeli10.TabIndex = 52
        Me.picHeli10.TabStop = False
        '
        'picHeli0F
        '
        Me.picHeli0F.Location = New System.Drawing.Point(520, 123)
        Me.picHeli0F.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli0F.Name = "picHeli0F"
        Me.picHeli0F.Size = New System.Drawing.Size(24, 24)
        Me.picHeli0F.TabIndex = 51
        Me.picHeli0F.TabStop = False
        '
        'picHeli0E
        '
        Me.picHeli0E.Location = New System.Drawing.Point(494, 123)
        Me.picHeli0E.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli0E.Name = "picHeli0E"
        Me.picHeli0E.Size = New System.Drawing.Size(24, 24)
        Me.picHeli0E.TabIndex = 50
        Me.picHeli0E.TabStop = False
        '
        'picHeli0D
        '
        Me.picHeli0D.Location = New System.Drawing.Point(468, 123)
        Me.picHeli0D.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli0D.Name = "picHeli0D"
        Me.picHeli0D.Size = New System.Drawing.Size(24, 24)
        Me.picHeli0D.TabIndex = 49
        Me.picHeli0D.TabStop = False
        '
        'picHeli0C
        '
        Me.picHeli0C.Location = New System.Drawing.Point(442, 123)
        Me.picHeli0C.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli0C.Name = "picHeli0C"
        Me.picHeli0C.Size = New System.Drawing.Size(24, 24)
        Me.picHeli0C.TabIndex = 48
        Me.picHeli0C.TabStop = False
        '
        'picHeli0B
        '
        Me.picHeli0B.Location = New System.Drawing.Point(405, 123)
        Me.picHeli0B.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli0B.Name = "picHeli0B"
        Me.picHeli0B.Size = New System.Drawing.Size(24, 24)
        Me.picHeli0B.TabIndex = 47
        Me.picHeli0B.TabStop = False
        '
        'picHeli0A
        '
        Me.picHeli0A.Location = New System.Drawing.Point(379, 123)
        Me.picHeli0A.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli0A.Name = "picHeli0A"
        Me.picHeli0A.Size = New System.Drawing.Size(24, 24)
        Me.picHeli0A.TabIndex = 46
        Me.picHeli0A.TabStop = False
        '
        'picHeli09
        '
        Me.picHeli09.Location = New System.Drawing.Point(353, 123)
        Me.picHeli09.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli09.Name = "picHeli09"
        Me.picHeli09.Size = New System.Drawing.Size(24, 24)
        Me.picHeli09.TabIndex = 45
        Me.picHeli09.TabStop = False
        '
        'picHeli08
        '
        Me.picHeli08.Location = New System.Drawing.Point(327, 123)
        Me.picHeli08.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli08.Name = "picHeli08"
        Me.picHeli08.Size = New System.Drawing.Size(24, 24)
        Me.picHeli08.TabIndex = 44
        Me.picHeli08.TabStop = False
        '
        'picHeli07
        '
        Me.picHeli07.Location = New System.Drawing.Point(289, 123)
        Me.picHeli07.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli07.Name = "picHeli07"
        Me.picHeli07.Size = New System.Drawing.Size(24, 24)
        Me.picHeli07.TabIndex = 43
        Me.picHeli07.TabStop = False
        '
        'picHeli06
        '
        Me.picHeli06.Location = New System.Drawing.Point(263, 123)
        Me.picHeli06.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli06.Name = "picHeli06"
        Me.picHeli06.Size = New System.Drawing.Size(24, 24)
        Me.picHeli06.TabIndex = 42
        Me.picHeli06.TabStop = False
        '
        'picHeli05
        '
        Me.picHeli05.Location = New System.Drawing.Point(237, 123)
        Me.picHeli05.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli05.Name = "picHeli05"
        Me.picHeli05.Size = New System.Drawing.Size(24, 24)
        Me.picHeli05.TabIndex = 41
        Me.picHeli05.TabStop = False
        '
        'picHeli04
        '
        Me.picHeli04.Location = New System.Drawing.Point(211, 123)
        Me.picHeli04.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli04.Name = "picHeli04"
        Me.picHeli04.Size = New System.Drawing.Size(24, 24)
        Me.picHeli04.TabIndex = 40
        Me.picHeli04.TabStop = False
        '
        'picHeli03
        '
        Me.picHeli03.Location = New System.Drawing.Point(172, 123)
        Me.picHeli03.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli03.Name = "picHeli03"
        Me.picHeli03.Size = New System.Drawing.Size(24, 24)
        Me.picHeli03.TabIndex = 39
        Me.picHeli03.TabStop = False
        '
        'picHeli02
        '
        Me.picHeli02.Location = New System.Drawing.Point(145, 123)
        Me.picHeli02.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli02.Name = "picHeli02"
        Me.picHeli02.Size = New System.Drawing.Size(24, 24)
        Me.picHeli02.TabIndex = 38
        Me.picHeli02.TabStop = False
        '
        'picHeli01
        '
        Me.picHeli01.Location = New System.Drawing.Point(118, 123)
        Me.picHeli01.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli01.Name = "picHeli01"
        Me.picHeli01.Size = New System.Drawing.Size(24, 24)
        Me.picHeli01.TabIndex = 37
        Me.picHeli01.TabStop = False
        '
        'picHeli00
        '
        Me.picHeli00.Location = New System.Drawing.Point(92, 123)
        Me.picHeli00.Margin = New System.Windows.Forms.Padding(2)
        Me.picHeli00.Name = "picHeli00"
        Me.picHeli00.Size = New System.Drawing.Size(24, 24)
        Me.picHeli00.TabIndex = 36
        Me.picHeli00.TabStop = False
        '
        'lblHelipad1
        '
        Me.lblHelipad1.Location = New System.Drawing.Point(6, 125)
        Me.lblHelipad1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHelipad1.Name = "lblHelipad1"
        Me.lblHelipad1.Size = New System.Drawing.Size(75, 21)
        Me.lblHelipad1.TabIndex = 34
        Me.lblHelipad1.Text = "Helipad 1"
        '
        'picBG00
        '
        Me.picBG00.Location = New System.Drawing.Point(92, 13)
        Me.picBG00.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG00.Name = "picBG00"
        Me.picBG00.Size = New System.Drawing.Size(24, 24)
        Me.picBG00.TabIndex = 0
        Me.picBG00.TabStop = False
        '
        'lblSprite
        '
        Me.lblSprite.AutoSize = True
        Me.lblSprite.Location = New System.Drawing.Point(19, 68)
        Me.lblSprite.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblSprite.Name = "lblSprite"
        Me.lblSprite.Size = New System.Drawing.Size(43, 16)
        Me.lblSprite.TabIndex = 33
        Me.lblSprite.Text = "Sprite"
        '
        'lblBG
        '
        Me.lblBG.AutoSize = True
        Me.lblBG.Location = New System.Drawing.Point(27, 16)
        Me.lblBG.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblBG.Name = "lblBG"
        Me.lblBG.Size = New System.Drawing.Size(27, 16)
        Me.lblBG.TabIndex = 32
        Me.lblBG.Text = "BG"
        '
        'picSprite0F
        '
        Me.picSprite0F.Location = New System.Drawing.Point(520, 65)
        Me.picSprite0F.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite0F.Name = "picSprite0F"
        Me.picSprite0F.Size = New System.Drawing.Size(24, 24)
        Me.picSprite0F.TabIndex = 31
        Me.picSprite0F.TabStop = False
        '
        'picBG0F
        '
        Me.picBG0F.Location = New System.Drawing.Point(520, 13)
        Me.picBG0F.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG0F.Name = "picBG0F"
        Me.picBG0F.Size = New System.Drawing.Size(24, 24)
        Me.picBG0F.TabIndex = 15
        Me.picBG0F.TabStop = False
        '
        'picSprite0E
        '
        Me.picSprite0E.Location = New System.Drawing.Point(494, 65)
        Me.picSprite0E.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite0E.Name = "picSprite0E"
        Me.picSprite0E.Size = New System.Drawing.Size(24, 24)
        Me.picSprite0E.TabIndex = 30
        Me.picSprite0E.TabStop = False
        '
        'picBG01
        '
        Me.picBG01.Location = New System.Drawing.Point(118, 13)
        Me.picBG01.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG01.Name = "picBG01"
        Me.picBG01.Size = New System.Drawing.Size(24, 24)
        Me.picBG01.TabIndex = 1
        Me.picBG01.TabStop = False
        '
        'picSprite0D
        '
        Me.picSprite0D.Location = New System.Drawing.Point(468, 65)
        Me.picSprite0D.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite0D.Name = "picSprite0D"
        Me.picSprite0D.Size = New System.Drawing.Size(24, 24)
        Me.picSprite0D.TabIndex = 29
        Me.picSprite0D.TabStop = False
        '
        'picBG0E
        '
        Me.picBG0E.Location = New System.Drawing.Point(494, 13)
        Me.picBG0E.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG0E.Name = "picBG0E"
        Me.picBG0E.Size = New System.Drawing.Size(24, 24)
        Me.picBG0E.TabIndex = 14
        Me.picBG0E.TabStop = False
        '
        'picSprite0C
        '
        Me.picSprite0C.Location = New System.Drawing.Point(442, 65)
        Me.picSprite0C.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite0C.Name = "picSprite0C"
        Me.picSprite0C.Size = New System.Drawing.Size(24, 24)
        Me.picSprite0C.TabIndex = 28
        Me.picSprite0C.TabStop = False
        '
        'picBG02
        '
        Me.picBG02.Location = New System.Drawing.Point(145, 13)
        Me.picBG02.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG02.Name = "picBG02"
        Me.picBG02.Size = New System.Drawing.Size(24, 24)
        Me.picBG02.TabIndex = 2
        Me.picBG02.TabStop = False
        '
        'picSprite0B
        '
        Me.picSprite0B.Location = New System.Drawing.Point(405, 65)
        Me.picSprite0B.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite0B.Name = "picSprite0B"
        Me.picSprite0B.Size = New System.Drawing.Size(24, 24)
        Me.picSprite0B.TabIndex = 27
        Me.picSprite0B.TabStop = False
        '
        'picBG0D
        '
        Me.picBG0D.Location = New System.Drawing.Point(468, 13)
        Me.picBG0D.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG0D.Name = "picBG0D"
        Me.picBG0D.Size = New System.Drawing.Size(24, 24)
        Me.picBG0D.TabIndex = 13
        Me.picBG0D.TabStop = False
        '
        'picSprite0A
        '
        Me.picSprite0A.Location = New System.Drawing.Point(379, 65)
        Me.picSprite0A.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite0A.Name = "picSprite0A"
        Me.picSprite0A.Size = New System.Drawing.Size(24, 24)
        Me.picSprite0A.TabIndex = 26
        Me.picSprite0A.TabStop = False
        '
        'picBG03
        '
        Me.picBG03.Location = New System.Drawing.Point(172, 13)
        Me.picBG03.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG03.Name = "picBG03"
        Me.picBG03.Size = New System.Drawing.Size(24, 24)
        Me.picBG03.TabIndex = 3
        Me.picBG03.TabStop = False
        '
        'picSprite09
        '
        Me.picSprite09.Location = New System.Drawing.Point(353, 65)
        Me.picSprite09.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite09.Name = "picSprite09"
        Me.picSprite09.Size = New System.Drawing.Size(24, 24)
        Me.picSprite09.TabIndex = 25
        Me.picSprite09.TabStop = False
        '
        'picBG0C
        '
        Me.picBG0C.Location = New System.Drawing.Point(442, 13)
        Me.picBG0C.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG0C.Name = "picBG0C"
        Me.picBG0C.Size = New System.Drawing.Size(24, 24)
        Me.picBG0C.TabIndex = 12
        Me.picBG0C.TabStop = False
        '
        'picSprite08
        '
        Me.picSprite08.Location = New System.Drawing.Point(327, 65)
        Me.picSprite08.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite08.Name = "picSprite08"
        Me.picSprite08.Size = New System.Drawing.Size(24, 24)
        Me.picSprite08.TabIndex = 24
        Me.picSprite08.TabStop = False
        '
        'picBG04
        '
        Me.picBG04.Location = New System.Drawing.Point(211, 13)
        Me.picBG04.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG04.Name = "picBG04"
        Me.picBG04.Size = New System.Drawing.Size(24, 24)
        Me.picBG04.TabIndex = 4
        Me.picBG04.TabStop = False
        '
        'picSprite07
        '
        Me.picSprite07.Location = New System.Drawing.Point(289, 65)
        Me.picSprite07.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite07.Name = "picSprite07"
        Me.picSprite07.Size = New System.Drawing.Size(24, 24)
        Me.picSprite07.TabIndex = 23
        Me.picSprite07.TabStop = False
        '
        'picBG0B
        '
        Me.picBG0B.Location = New System.Drawing.Point(405, 13)
        Me.picBG0B.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG0B.Name = "picBG0B"
        Me.picBG0B.Size = New System.Drawing.Size(24, 24)
        Me.picBG0B.TabIndex = 11
        Me.picBG0B.TabStop = False
        '
        'picSprite06
        '
        Me.picSprite06.Location = New System.Drawing.Point(263, 65)
        Me.picSprite06.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite06.Name = "picSprite06"
        Me.picSprite06.Size = New System.Drawing.Size(24, 24)
        Me.picSprite06.TabIndex = 22
        Me.picSprite06.TabStop = False
        '
        'picBG05
        '
        Me.picBG05.Location = New System.Drawing.Point(237, 13)
        Me.picBG05.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG05.Name = "picBG05"
        Me.picBG05.Size = New System.Drawing.Size(24, 24)
        Me.picBG05.TabIndex = 5
        Me.picBG05.TabStop = False
        '
        'picSprite05
        '
        Me.picSprite05.Location = New System.Drawing.Point(237, 65)
        Me.picSprite05.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite05.Name = "picSprite05"
        Me.picSprite05.Size = New System.Drawing.Size(24, 24)
        Me.picSprite05.TabIndex = 21
        Me.picSprite05.TabStop = False
        '
        'picBG0A
        '
        Me.picBG0A.Location = New System.Drawing.Point(379, 13)
        Me.picBG0A.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG0A.Name = "picBG0A"
        Me.picBG0A.Size = New System.Drawing.Size(24, 24)
        Me.picBG0A.TabIndex = 10
        Me.picBG0A.TabStop = False
        '
        'picSprite04
        '
        Me.picSprite04.Location = New System.Drawing.Point(211, 65)
        Me.picSprite04.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite04.Name = "picSprite04"
        Me.picSprite04.Size = New System.Drawing.Size(24, 24)
        Me.picSprite04.TabIndex = 20
        Me.picSprite04.TabStop = False
        '
        'picBG06
        '
        Me.picBG06.Location = New System.Drawing.Point(263, 13)
        Me.picBG06.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG06.Name = "picBG06"
        Me.picBG06.Size = New System.Drawing.Size(24, 24)
        Me.picBG06.TabIndex = 6
        Me.picBG06.TabStop = False
        '
        'picSprite03
        '
        Me.picSprite03.Location = New System.Drawing.Point(172, 65)
        Me.picSprite03.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite03.Name = "picSprite03"
        Me.picSprite03.Size = New System.Drawing.Size(24, 24)
        Me.picSprite03.TabIndex = 19
        Me.picSprite03.TabStop = False
        '
        'picSprite02
        '
        Me.picSprite02.Location = New System.Drawing.Point(145, 65)
        Me.picSprite02.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite02.Name = "picSprite02"
        Me.picSprite02.Size = New System.Drawing.Size(24, 24)
        Me.picSprite02.TabIndex = 18
        Me.picSprite02.TabStop = False
        '
        'picBG09
        '
        Me.picBG09.Location = New System.Drawing.Point(353, 13)
        Me.picBG09.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG09.Name = "picBG09"
        Me.picBG09.Size = New System.Drawing.Size(24, 24)
        Me.picBG09.TabIndex = 9
        Me.picBG09.TabStop = False
        '
        'picSprite01
        '
        Me.picSprite01.Location = New System.Drawing.Point(118, 65)
        Me.picSprite01.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite01.Name = "picSprite01"
        Me.picSprite01.Size = New System.Drawing.Size(24, 24)
        Me.picSprite01.TabIndex = 17
        Me.picSprite01.TabStop = False
        '
        'picBG07
        '
        Me.picBG07.Location = New System.Drawing.Point(289, 13)
        Me.picBG07.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG07.Name = "picBG07"
        Me.picBG07.Size = New System.Drawing.Size(24, 24)
        Me.picBG07.TabIndex = 7
        Me.picBG07.TabStop = False
        '
        'picSprite00
        '
        Me.picSprite00.Location = New System.Drawing.Point(92, 65)
        Me.picSprite00.Margin = New System.Windows.Forms.Padding(2)
        Me.picSprite00.Name = "picSprite00"
        Me.picSprite00.Size = New System.Drawing.Size(24, 24)
        Me.picSprite00.TabIndex = 16
        Me.picSprite00.TabStop = False
        '
        'picBG08
        '
        Me.picBG08.Location = New System.Drawing.Point(327, 13)
        Me.picBG08.Margin = New System.Windows.Forms.Padding(2)
        Me.picBG08.Name = "picBG08"
        Me.picBG08.Size = New System.Drawing.Size(24, 24)
        Me.picBG08.TabIndex = 8
        Me.picBG08.TabStop = False
        '
        'picBG10
        '
        Me.picBG10.Location = New System.Drawing.Point(64, 65)
        Me.picBG10.Name = "picBG10"
        Me.picBG10.Size = New System.Drawing.Size(30, 25)
        Me.picBG10.TabIndex = 4
        Me.picBG10.TabStop = False
        '
        'mnu
        '
        Me.mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFile, Me.tsmHelp})
        Me.mnu.Location = New System.Drawing.Point(0, 0)
        Me.mnu.Name = "mnu"
        Me.mnu.Size = New System.Drawing.Size(1419, 24)
        Me.mnu.TabIndex = 3
        Me.mnu.Text = "MenuStrip1"
        '
        'tsmFile
        '
        Me.tsmFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFileOpen, Me.tsmFileSave, Me.tsmFileSaveas})
        Me.tsmFile.Name = "tsmFile"
        Me.tsmFile.Size = New System.Drawing.Size(37, 20)
        Me.tsmFile.Text = "&File"
        '
        'tsmFileOpen
        '
        Me.tsmFileOpen.Name = "tsmFileOpen"
        Me.tsmFileOpen.Size = New System.Drawing.Size(194, 22)
        Me.tsmFileOpen.Text = "&Open        (Ctrl-O)"
        '
        'tsmFileSave
        '
        Me.tsmFileSave.Name = "tsmFileSave"
        Me.tsmFileSave.Size = New System.Drawing.Size(194, 22)
        Me.tsmFileSave.Text = "Sa&ve          (Ctrl-S)"
        '
        'tsmFileSaveas
        '
        Me.tsmFileSaveas.Name = "tsmFileSaveas"
        Me.tsmFileSaveas.Size = New System.Drawing.Size(194, 22)
        Me.tsmFileSaveas.Text = "&Save as..   (Ctrl-Shift-S)"
        '
        'tsmHelp
        '
        Me.tsmHelp.Name = "tsmHelp"
        Me.tsmHelp.Size = New System.Drawing.Size(44, 20)
        Me.tsmHelp.Text = "&Help"
        '
        'chkGrayLines
        '
        Me.chkGrayLines.Location = New System.Drawing.Point(7, 42)
        Me.chkGrayLines.Margin = New System.Windows.Forms.Padding(2)
        Me.chkGrayLines.Name = "chkGrayLines"
        Me.chkGrayLines.Size = New System.Drawing.Size(140, 41)
        Me.chkGrayLines.TabIndex = 1
        Me.chkGrayLines.Text = "Gray Out Unused Section of Screen"
        Me.chkGrayLines.UseVisualStyleBackColor = True
        '
        'radLevel6
        '
        Me.radLevel6.AutoSize = True
        Me.radLevel6.Location = New System.Drawing.Point(4, 127)
        Me.radLevel6.Margin = New System.Windows.Forms.Padding(2)
        Me.radLevel6.Name = "radLevel6"
        Me.radLevel6.Size = New System.Drawing.Size(69, 20)
        Me.radLevel6.TabIndex = 11
        Me.radLevel6.TabStop = True
        Me.radLevel6.Text = "Level 6"
        Me.radLevel6.UseVisualStyleBackColor = True
        '
        'radLevel5
        '
        Me.radLevel5.AutoSize = True
        Me.radLevel5.Location = New System.Drawing.Point(4, 105)
        Me.radLevel5.Margin = New System.Windows.Forms.Padding(2)
        Me.radLevel5.Name = "radLevel5"
        Me.radLevel5.Size = New System.Drawing.Size(69, 20)
        Me.radLevel5.TabIndex = 10
        Me.radLevel5.TabStop = True
        Me.radLevel5.Text = "Level 5"
        Me.radLevel5.UseVisualStyleBackColor = True
        '
        'radLevel4
        '
        Me.radLevel4.AutoSize = True
        Me.radLevel4.Location = New System.Drawing.Point(4, 83)
        Me.radLevel4.Margin = New System.Windows.Forms.Padding(2)
        Me.radLevel4.Name = "radLevel4"
        Me.radLevel4.Size = New System.Drawing.Size(69, 20)
        Me.radLevel4.TabIndex = 9
        Me.radLevel4.TabStop = True
        Me.radLevel4.Text = "Level 4"
        Me.radLevel4.UseVisualStyleBackColor = True
        '
        'radLevel3
        '
        Me.radLevel3.AutoSize = True
        Me.radLevel3.Location = New System.Drawing.Point(4, 61)
        Me.radLevel3.Margin = New System.Windows.Forms.Padding(2)
        Me.radLevel3.Name = "radLevel3"
        Me.radLevel3.Size = New System.Drawing.Size(69, 20)
        Me.radLevel3.TabIndex = 8
        Me.radLevel3.TabStop = True
        Me.radLevel3.Text = "Level 3"
        Me.radLevel3.UseVisualStyleBackColor = True
        '
        'radLevel2
        '
        Me.radLevel2.AutoSize = True
        Me.radLevel2.Location = New System.Drawing.Point(4, 39)
        Me.radLevel2.Margin = New System.Windows.Forms.Padding(2)
        Me.radLevel2.Name = "radLevel2"
        Me.radLevel2.Size = New System.Drawing.Size(69, 20)
        Me.radLevel2.TabIndex = 7
        Me.radLevel2.TabStop = True
        Me.radLevel2.Text = "Level 2"
        Me.radLevel2.UseVisualStyleBackColor = True
        '
        'radLevel1
        '
        Me.radLevel1.AutoSize = True
        Me.radLevel1.Location = New System.Drawing.Point(4, 17)
        Me.radLevel1.Margin = New System.Windows.Forms.Padding(2)
        Me.radLevel1.Name = "radLevel1"
        Me.radLevel1.Size = New System.Drawing.Size(69, 20)
        Me.radLevel1.TabIndex = 6
        Me.radLevel1.TabStop = True
        Me.radLevel1.Text = "Level 1"
        Me.radLevel1.UseVisualStyleBackColor = True
        '
        'formMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1419, 861)
        Me.Controls.Add(Me.tlpMain)
        Me.Controls.Add(Me.mnu)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "formMain"
        Me.Text = "Jackal Level Editor"
        Me.pnlLevel.ResumeLayout(False)
        CType(Me.picLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpSelection.ResumeLayout(False)
        Me.grpSelection.PerformLayout()
        CType(Me.picSelected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLevel.ResumeLayout(False)
        Me.grpLevel.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.tlpsubMain.ResumeLayout(False)
        Me.tlpTileAndObject.ResumeLayout(False)
        CType(Me.picObject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPalette.ResumeLayout(False)
        Me.grpPalette.PerformLayout()
        CType(Me.picF2Sprite0F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite0E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite0D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite0C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite0B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite0A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2Sprite00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG0F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG0E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG0D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG0C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG0B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG0A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picF2BG00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli2F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli2E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli2D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli2C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli2A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli1F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli1E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli1D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli1C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli1B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli1A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli0F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli0E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli0D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli0C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli0B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli0A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHeli00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite0F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG0F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite0E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite0D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG0E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite0C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite0B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG0D, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite0A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG0C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG0B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG0A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSprite00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBG10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu.ResumeLayout(False)
        Me.mnu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
