Partial Class WordProc
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WordProc))
        Me.cbofont = New System.Windows.Forms.ComboBox()
        Me.cbosize = New System.Windows.Forms.ComboBox()
        Me.cmdleft = New System.Windows.Forms.Button()
        Me.cmdcenter = New System.Windows.Forms.Button()
        Me.cmdright = New System.Windows.Forms.Button()
        Me.Normal = New System.Windows.Forms.Button()
        Me.Bold = New System.Windows.Forms.Button()
        Me.Italics = New System.Windows.Forms.Button()
        Me.Underline = New System.Windows.Forms.Button()
        Me.Strikeout = New System.Windows.Forms.Button()
        Me.Cut = New System.Windows.Forms.Button()
        Me.Undo = New System.Windows.Forms.Button()
        Me.Store = New System.Windows.Forms.Button()
        Me.LineNumber = New System.Windows.Forms.Button()
        Me.FormatBrush = New System.Windows.Forms.Button()
        Me.rtb = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupagesetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucutrtf = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucopyrtf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.MakeNewPasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnushowrtf = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditRTFCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveRTFCodeAfterEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnAfterEditNoSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuspell = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.Insertmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImageLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImageClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuimagewidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuimageheight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadFaxFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertDateMonthDayYearToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDateDayMonthYearToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDateMonthDayYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertDateDayMonthYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gotomenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindshowhidToggleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceshoawhidToggleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowColorInsteadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnugotop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnugoend = New System.Windows.Forms.ToolStripMenuItem()
        Me.Changecasemenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaseSmall = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaseCap = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaseTitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuclipcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClipText = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClipRTF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClipHtml = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulastimage = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPOnClipCodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebInvisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Convert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertElim = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertWW1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertWW2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuwordwrap = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertSpell = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu2spaces = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertB2A = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertA2B = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuseveral = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucolor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuYellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMagenta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAqua = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnudarkred = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudarkgreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudarkblue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubrown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuskyblue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnugold = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnupink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnugray = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudarkgray = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnudarkorange = New System.Windows.Forms.ToolStripMenuItem()
        Me.darkslateblue = New System.Windows.Forms.ToolStripMenuItem()
        Me.darkorchid = New System.Windows.Forms.ToolStripMenuItem()
        Me.darkseagreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudarkviolet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudeeppink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudarkturquoise = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudeepskyblue = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuhelpgeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPChangeFontTypeSizeStyleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelpclip = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPF7SpellCheckerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelppictures = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelptips = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPTroubleshootingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HELPSomeAmericanEnglishGrammarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuhelpreturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.numberofcharacters = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtfind = New System.Windows.Forms.TextBox()
        Me.txtreplace = New System.Windows.Forms.TextBox()
        Me.cmdOptions = New System.Windows.Forms.Button()
        Me.cmdfind = New System.Windows.Forms.Button()
        Me.cmdreplace = New System.Windows.Forms.Button()
        Me.cmdreplaceall = New System.Windows.Forms.Button()
        Me.cmdplus = New System.Windows.Forms.Button()
        Me.brushlight = New System.Windows.Forms.Button()
        Me.brushred = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Bulletrtf = New System.Windows.Forms.Button()
        Me.Bullet = New System.Windows.Forms.Button()
        Me.test = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.cmdpar = New System.Windows.Forms.Button()
        Me.cmdptab = New System.Windows.Forms.Button()
        Me.web = New System.Windows.Forms.WebBrowser()
        Me.rtc = New System.Windows.Forms.RichTextBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.image1 = New System.Windows.Forms.PictureBox()
        Me.image2 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.imghelp1 = New System.Windows.Forms.PictureBox()
        Me.imghelp2 = New System.Windows.Forms.PictureBox()
        Me.imghelp3 = New System.Windows.Forms.PictureBox()
        Me.imghelp4 = New System.Windows.Forms.PictureBox()
        Me.txtprogress = New System.Windows.Forms.TextBox()
        Me.imghelp5 = New System.Windows.Forms.PictureBox()
        Me.imghelp6 = New System.Windows.Forms.PictureBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdminus = New System.Windows.Forms.Button()
        Me.cmdlarge = New System.Windows.Forms.Button()
        Me.imghelp7 = New System.Windows.Forms.PictureBox()
        Me.imghelp8 = New System.Windows.Forms.PictureBox()
        Me.txtcolor = New System.Windows.Forms.TextBox()
        Me.lblcolor = New System.Windows.Forms.Label()
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip4 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip5 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip6 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip7 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip8 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip9 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip10 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip11 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FindReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DblSpaceWwToSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PWwToSingleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbofont
        '
        Me.cbofont.FormattingEnabled = True
        Me.cbofont.Location = New System.Drawing.Point(0, 28)
        Me.cbofont.Name = "cbofont"
        Me.cbofont.Size = New System.Drawing.Size(186, 21)
        Me.cbofont.TabIndex = 0
        '
        'cbosize
        '
        Me.cbosize.FormattingEnabled = True
        Me.cbosize.Location = New System.Drawing.Point(183, 28)
        Me.cbosize.Name = "cbosize"
        Me.cbosize.Size = New System.Drawing.Size(55, 21)
        Me.cbosize.TabIndex = 1
        '
        'cmdleft
        '
        Me.cmdleft.Image = CType(resources.GetObject("cmdleft.Image"), System.Drawing.Image)
        Me.cmdleft.Location = New System.Drawing.Point(236, 26)
        Me.cmdleft.Name = "cmdleft"
        Me.cmdleft.Size = New System.Drawing.Size(25, 25)
        Me.cmdleft.TabIndex = 2
        Me.cmdleft.UseVisualStyleBackColor = True
        '
        'cmdcenter
        '
        Me.cmdcenter.Image = CType(resources.GetObject("cmdcenter.Image"), System.Drawing.Image)
        Me.cmdcenter.Location = New System.Drawing.Point(259, 26)
        Me.cmdcenter.Name = "cmdcenter"
        Me.cmdcenter.Size = New System.Drawing.Size(25, 25)
        Me.cmdcenter.TabIndex = 3
        Me.cmdcenter.UseVisualStyleBackColor = True
        '
        'cmdright
        '
        Me.cmdright.Image = CType(resources.GetObject("cmdright.Image"), System.Drawing.Image)
        Me.cmdright.Location = New System.Drawing.Point(281, 26)
        Me.cmdright.Name = "cmdright"
        Me.cmdright.Size = New System.Drawing.Size(25, 25)
        Me.cmdright.TabIndex = 4
        Me.cmdright.UseVisualStyleBackColor = True
        '
        'Normal
        '
        Me.Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Normal.Location = New System.Drawing.Point(302, 26)
        Me.Normal.Name = "Normal"
        Me.Normal.Size = New System.Drawing.Size(25, 25)
        Me.Normal.TabIndex = 5
        Me.Normal.Tag = ""
        Me.Normal.Text = "N"
        Me.Normal.UseVisualStyleBackColor = True
        '
        'Bold
        '
        Me.Bold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bold.Location = New System.Drawing.Point(323, 26)
        Me.Bold.Name = "Bold"
        Me.Bold.Size = New System.Drawing.Size(25, 25)
        Me.Bold.TabIndex = 6
        Me.Bold.Text = "B"
        Me.Bold.UseVisualStyleBackColor = True
        '
        'Italics
        '
        Me.Italics.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Italics.Location = New System.Drawing.Point(346, 26)
        Me.Italics.Name = "Italics"
        Me.Italics.Size = New System.Drawing.Size(25, 25)
        Me.Italics.TabIndex = 7
        Me.Italics.Text = "I"
        Me.Italics.UseVisualStyleBackColor = True
        '
        'Underline
        '
        Me.Underline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Underline.Location = New System.Drawing.Point(367, 26)
        Me.Underline.Name = "Underline"
        Me.Underline.Size = New System.Drawing.Size(25, 25)
        Me.Underline.TabIndex = 8
        Me.Underline.Text = "U"
        Me.Underline.UseVisualStyleBackColor = True
        '
        'Strikeout
        '
        Me.Strikeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Strikeout.Location = New System.Drawing.Point(388, 26)
        Me.Strikeout.Name = "Strikeout"
        Me.Strikeout.Size = New System.Drawing.Size(38, 25)
        Me.Strikeout.TabIndex = 9
        Me.Strikeout.Text = "SO"
        Me.Strikeout.UseVisualStyleBackColor = True
        '
        'Cut
        '
        Me.Cut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cut.Image = CType(resources.GetObject("Cut.Image"), System.Drawing.Image)
        Me.Cut.Location = New System.Drawing.Point(423, 26)
        Me.Cut.Name = "Cut"
        Me.Cut.Size = New System.Drawing.Size(25, 25)
        Me.Cut.TabIndex = 10
        Me.Cut.UseVisualStyleBackColor = True
        '
        'Undo
        '
        Me.Undo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Undo.Location = New System.Drawing.Point(444, 26)
        Me.Undo.Name = "Undo"
        Me.Undo.Size = New System.Drawing.Size(46, 25)
        Me.Undo.TabIndex = 11
        Me.Undo.Text = "undo"
        Me.Undo.UseVisualStyleBackColor = True
        '
        'Store
        '
        Me.Store.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Store.Location = New System.Drawing.Point(487, 26)
        Me.Store.Name = "Store"
        Me.Store.Size = New System.Drawing.Size(43, 25)
        Me.Store.TabIndex = 12
        Me.Store.Text = "store"
        Me.Store.UseVisualStyleBackColor = True
        '
        'LineNumber
        '
        Me.LineNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LineNumber.Location = New System.Drawing.Point(589, 26)
        Me.LineNumber.Name = "LineNumber"
        Me.LineNumber.Size = New System.Drawing.Size(32, 25)
        Me.LineNumber.TabIndex = 16
        Me.LineNumber.Text = "Li"
        Me.LineNumber.UseVisualStyleBackColor = True
        '
        'FormatBrush
        '
        Me.FormatBrush.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormatBrush.Image = CType(resources.GetObject("FormatBrush.Image"), System.Drawing.Image)
        Me.FormatBrush.Location = New System.Drawing.Point(653, 26)
        Me.FormatBrush.Name = "FormatBrush"
        Me.FormatBrush.Size = New System.Drawing.Size(31, 26)
        Me.FormatBrush.TabIndex = 17
        Me.FormatBrush.UseVisualStyleBackColor = True
        '
        'rtb
        '
        Me.rtb.AcceptsTab = True
        Me.rtb.Font = New System.Drawing.Font("Times New Roman", 17.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtb.Location = New System.Drawing.Point(3, 84)
        Me.rtb.Name = "rtb"
        Me.rtb.Size = New System.Drawing.Size(772, 850)
        Me.rtb.TabIndex = 18
        Me.rtb.Text = ""
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.Insertmenu, Me.gotomenu, Me.Changecasemenu, Me.Clipboard, Me.Convert, Me.FindReplaceToolStripMenuItem, Me.mnucolor, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(787, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.mnuprint, Me.mnupagesetup, Me.mnuPrintPreview, Me.ToolStripSeparator10, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(143, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(143, 6)
        '
        'mnuprint
        '
        Me.mnuprint.Image = CType(resources.GetObject("mnuprint.Image"), System.Drawing.Image)
        Me.mnuprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuprint.Name = "mnuprint"
        Me.mnuprint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuprint.Size = New System.Drawing.Size(146, 22)
        Me.mnuprint.Text = "&Print"
        '
        'mnupagesetup
        '
        Me.mnupagesetup.Name = "mnupagesetup"
        Me.mnupagesetup.Size = New System.Drawing.Size(146, 22)
        Me.mnupagesetup.Text = "Page Setup"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
        Me.mnuPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(146, 22)
        Me.mnuPrintPreview.Text = "Print Pre&view"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(143, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.toolStripSeparator3, Me.CutToolStripMenuItem, Me.mnucutrtf, Me.CopyToolStripMenuItem, Me.mnucopyrtf, Me.mnupaste, Me.MakeNewPasteToolStripMenuItem, Me.toolStripSeparator4, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator16, Me.mnushowrtf, Me.EditRTFCodeToolStripMenuItem, Me.SaveRTFCodeAfterEditToolStripMenuItem, Me.ReturnAfterEditNoSaveToolStripMenuItem, Me.ToolStripSeparator19, Me.mnuspell, Me.ToolStripSeparator15})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(218, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'mnucutrtf
        '
        Me.mnucutrtf.Name = "mnucutrtf"
        Me.mnucutrtf.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnucutrtf.Size = New System.Drawing.Size(221, 22)
        Me.mnucutrtf.Text = "Cut RTF (style also)"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'mnucopyrtf
        '
        Me.mnucopyrtf.Name = "mnucopyrtf"
        Me.mnucopyrtf.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnucopyrtf.Size = New System.Drawing.Size(221, 22)
        Me.mnucopyrtf.Text = "Copy RTF (style also)"
        '
        'mnupaste
        '
        Me.mnupaste.Image = CType(resources.GetObject("mnupaste.Image"), System.Drawing.Image)
        Me.mnupaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnupaste.Name = "mnupaste"
        Me.mnupaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnupaste.Size = New System.Drawing.Size(221, 22)
        Me.mnupaste.Text = "&Paste"
        '
        'MakeNewPasteToolStripMenuItem
        '
        Me.MakeNewPasteToolStripMenuItem.Name = "MakeNewPasteToolStripMenuItem"
        Me.MakeNewPasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.MakeNewPasteToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.MakeNewPasteToolStripMenuItem.Text = "Make New + Paste"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(218, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(218, 6)
        '
        'mnushowrtf
        '
        Me.mnushowrtf.Name = "mnushowrtf"
        Me.mnushowrtf.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnushowrtf.Size = New System.Drawing.Size(221, 22)
        Me.mnushowrtf.Text = "Show RTF code"
        '
        'EditRTFCodeToolStripMenuItem
        '
        Me.EditRTFCodeToolStripMenuItem.Name = "EditRTFCodeToolStripMenuItem"
        Me.EditRTFCodeToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.EditRTFCodeToolStripMenuItem.Text = "Edit RTF Code"
        '
        'SaveRTFCodeAfterEditToolStripMenuItem
        '
        Me.SaveRTFCodeAfterEditToolStripMenuItem.Name = "SaveRTFCodeAfterEditToolStripMenuItem"
        Me.SaveRTFCodeAfterEditToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.SaveRTFCodeAfterEditToolStripMenuItem.Text = "Save RTF Code After Edit"
        '
        'ReturnAfterEditNoSaveToolStripMenuItem
        '
        Me.ReturnAfterEditNoSaveToolStripMenuItem.Name = "ReturnAfterEditNoSaveToolStripMenuItem"
        Me.ReturnAfterEditNoSaveToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ReturnAfterEditNoSaveToolStripMenuItem.Text = "Return After Edit No Save"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(218, 6)
        '
        'mnuspell
        '
        Me.mnuspell.Name = "mnuspell"
        Me.mnuspell.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.mnuspell.Size = New System.Drawing.Size(221, 22)
        Me.mnuspell.Text = "Spell Check"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(218, 6)
        '
        'Insertmenu
        '
        Me.Insertmenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImageLoad, Me.mnuImageClipboard, Me.toolStripSeparator2, Me.mnuimagewidth, Me.mnuimageheight, Me.ToolStripSeparator20, Me.LoadFaxFormToolStripMenuItem, Me.ToolStripSeparator12, Me.InsertDateMonthDayYearToolStripMenuItem1, Me.InsertDateDayMonthYearToolStripMenuItem1, Me.InsertDateMonthDayYearToolStripMenuItem, Me.InsertDateDayMonthYearToolStripMenuItem})
        Me.Insertmenu.Name = "Insertmenu"
        Me.Insertmenu.Size = New System.Drawing.Size(48, 20)
        Me.Insertmenu.Text = "Insert"
        '
        'mnuImageLoad
        '
        Me.mnuImageLoad.Name = "mnuImageLoad"
        Me.mnuImageLoad.Size = New System.Drawing.Size(229, 22)
        Me.mnuImageLoad.Text = "Image from File"
        '
        'mnuImageClipboard
        '
        Me.mnuImageClipboard.Name = "mnuImageClipboard"
        Me.mnuImageClipboard.Size = New System.Drawing.Size(229, 22)
        Me.mnuImageClipboard.Text = "Image From Clipboard"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(226, 6)
        '
        'mnuimagewidth
        '
        Me.mnuimagewidth.Name = "mnuimagewidth"
        Me.mnuimagewidth.Size = New System.Drawing.Size(229, 22)
        Me.mnuimagewidth.Text = "Adjust Last Image Width"
        '
        'mnuimageheight
        '
        Me.mnuimageheight.Name = "mnuimageheight"
        Me.mnuimageheight.Size = New System.Drawing.Size(229, 22)
        Me.mnuimageheight.Text = "Adjust Last Image Height"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(226, 6)
        '
        'LoadFaxFormToolStripMenuItem
        '
        Me.LoadFaxFormToolStripMenuItem.Name = "LoadFaxFormToolStripMenuItem"
        Me.LoadFaxFormToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.LoadFaxFormToolStripMenuItem.Text = "Load Fax Form"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(226, 6)
        '
        'InsertDateMonthDayYearToolStripMenuItem1
        '
        Me.InsertDateMonthDayYearToolStripMenuItem1.Name = "InsertDateMonthDayYearToolStripMenuItem1"
        Me.InsertDateMonthDayYearToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.InsertDateMonthDayYearToolStripMenuItem1.Text = "Insert Date (Month Day, Year)"
        '
        'InsertDateDayMonthYearToolStripMenuItem1
        '
        Me.InsertDateDayMonthYearToolStripMenuItem1.Name = "InsertDateDayMonthYearToolStripMenuItem1"
        Me.InsertDateDayMonthYearToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.InsertDateDayMonthYearToolStripMenuItem1.Text = "Insert Date (Day Month, Year)"
        '
        'InsertDateMonthDayYearToolStripMenuItem
        '
        Me.InsertDateMonthDayYearToolStripMenuItem.Name = "InsertDateMonthDayYearToolStripMenuItem"
        Me.InsertDateMonthDayYearToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.InsertDateMonthDayYearToolStripMenuItem.Text = "Insert Date (Month/Day/Year)"
        '
        'InsertDateDayMonthYearToolStripMenuItem
        '
        Me.InsertDateDayMonthYearToolStripMenuItem.Name = "InsertDateDayMonthYearToolStripMenuItem"
        Me.InsertDateDayMonthYearToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.InsertDateDayMonthYearToolStripMenuItem.Text = "Insert Date (Day/Month/Year)"
        '
        'gotomenu
        '
        Me.gotomenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindshowhidToggleToolStripMenuItem, Me.ReplaceshoawhidToggleToolStripMenuItem, Me.ShowColorInsteadToolStripMenuItem1, Me.ToolStripSeparator21, Me.mnugotop, Me.mnugoend})
        Me.gotomenu.Name = "gotomenu"
        Me.gotomenu.Size = New System.Drawing.Size(47, 20)
        Me.gotomenu.Text = "GoTo"
        '
        'FindshowhidToggleToolStripMenuItem
        '
        Me.FindshowhidToggleToolStripMenuItem.Name = "FindshowhidToggleToolStripMenuItem"
        Me.FindshowhidToggleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindshowhidToggleToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.FindshowhidToggleToolStripMenuItem.Text = "Find (show/hide toggle)"
        '
        'ReplaceshoawhidToggleToolStripMenuItem
        '
        Me.ReplaceshoawhidToggleToolStripMenuItem.Name = "ReplaceshoawhidToggleToolStripMenuItem"
        Me.ReplaceshoawhidToggleToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReplaceshoawhidToggleToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.ReplaceshoawhidToggleToolStripMenuItem.Text = "Replace (show/hide toggle)"
        '
        'ShowColorInsteadToolStripMenuItem1
        '
        Me.ShowColorInsteadToolStripMenuItem1.Name = "ShowColorInsteadToolStripMenuItem1"
        Me.ShowColorInsteadToolStripMenuItem1.Size = New System.Drawing.Size(262, 22)
        Me.ShowColorInsteadToolStripMenuItem1.Text = "Show Color Instead"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(259, 6)
        '
        'mnugotop
        '
        Me.mnugotop.Name = "mnugotop"
        Me.mnugotop.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.mnugotop.Size = New System.Drawing.Size(262, 22)
        Me.mnugotop.Text = "Go To Top"
        '
        'mnugoend
        '
        Me.mnugoend.Name = "mnugoend"
        Me.mnugoend.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.mnugoend.Size = New System.Drawing.Size(262, 22)
        Me.mnugoend.Text = "Go To End"
        '
        'Changecasemenu
        '
        Me.Changecasemenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaseSmall, Me.CaseCap, Me.CaseTitle})
        Me.Changecasemenu.Name = "Changecasemenu"
        Me.Changecasemenu.Size = New System.Drawing.Size(88, 20)
        Me.Changecasemenu.Text = "Change Case"
        '
        'CaseSmall
        '
        Me.CaseSmall.Name = "CaseSmall"
        Me.CaseSmall.Size = New System.Drawing.Size(173, 22)
        Me.CaseSmall.Text = "Make Small Letters"
        '
        'CaseCap
        '
        Me.CaseCap.Name = "CaseCap"
        Me.CaseCap.Size = New System.Drawing.Size(173, 22)
        Me.CaseCap.Text = "Make All Capitals"
        '
        'CaseTitle
        '
        Me.CaseTitle.Name = "CaseTitle"
        Me.CaseTitle.Size = New System.Drawing.Size(173, 22)
        Me.CaseTitle.Text = "Title Case"
        '
        'Clipboard
        '
        Me.Clipboard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuclipcode, Me.ClipText, Me.ClipRTF, Me.ClipHtml, Me.mnulastimage, Me.HELPOnClipCodesToolStripMenuItem, Me.ToolStripSeparator7, Me.WebVisibleToolStripMenuItem, Me.WebInvisibleToolStripMenuItem})
        Me.Clipboard.Name = "Clipboard"
        Me.Clipboard.Size = New System.Drawing.Size(87, 20)
        Me.Clipboard.Text = "To Clipboard"
        '
        'mnuclipcode
        '
        Me.mnuclipcode.Name = "mnuclipcode"
        Me.mnuclipcode.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuclipcode.Size = New System.Drawing.Size(241, 22)
        Me.mnuclipcode.Text = "TRANSFER Code"
        '
        'ClipText
        '
        Me.ClipText.Name = "ClipText"
        Me.ClipText.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.ClipText.Size = New System.Drawing.Size(241, 22)
        Me.ClipText.Text = "TEXT Only"
        '
        'ClipRTF
        '
        Me.ClipRTF.Name = "ClipRTF"
        Me.ClipRTF.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ClipRTF.Size = New System.Drawing.Size(241, 22)
        Me.ClipRTF.Text = "RTF Code"
        '
        'ClipHtml
        '
        Me.ClipHtml.Name = "ClipHtml"
        Me.ClipHtml.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.ClipHtml.Size = New System.Drawing.Size(241, 22)
        Me.ClipHtml.Text = "HTML Code"
        '
        'mnulastimage
        '
        Me.mnulastimage.Name = "mnulastimage"
        Me.mnulastimage.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnulastimage.Size = New System.Drawing.Size(241, 22)
        Me.mnulastimage.Text = "Last Image Loaded this time"
        '
        'HELPOnClipCodesToolStripMenuItem
        '
        Me.HELPOnClipCodesToolStripMenuItem.Name = "HELPOnClipCodesToolStripMenuItem"
        Me.HELPOnClipCodesToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.HELPOnClipCodesToolStripMenuItem.Text = "HELP - on Clipboard Codes"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(238, 6)
        '
        'WebVisibleToolStripMenuItem
        '
        Me.WebVisibleToolStripMenuItem.Name = "WebVisibleToolStripMenuItem"
        Me.WebVisibleToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.WebVisibleToolStripMenuItem.Text = "html screen visible"
        '
        'WebInvisibleToolStripMenuItem
        '
        Me.WebInvisibleToolStripMenuItem.Name = "WebInvisibleToolStripMenuItem"
        Me.WebInvisibleToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.WebInvisibleToolStripMenuItem.Text = "html screen  invisible"
        '
        'Convert
        '
        Me.Convert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConvertElim, Me.ConvertWW1, Me.ConvertWW2, Me.mnuwordwrap, Me.ToolStripSeparator8, Me.ConvertSpell, Me.mnu2spaces, Me.ToolStripSeparator9, Me.ConvertB2A, Me.ConvertA2B, Me.ToolStripSeparator6, Me.ConvertReset, Me.mnuseveral})
        Me.Convert.Name = "Convert"
        Me.Convert.Size = New System.Drawing.Size(61, 20)
        Me.Convert.Text = "Convert"
        '
        'ConvertElim
        '
        Me.ConvertElim.Name = "ConvertElim"
        Me.ConvertElim.Size = New System.Drawing.Size(275, 22)
        Me.ConvertElim.Text = "Elim Auto Multiline"
        '
        'ConvertWW1
        '
        Me.ConvertWW1.Name = "ConvertWW1"
        Me.ConvertWW1.Size = New System.Drawing.Size(275, 22)
        Me.ConvertWW1.Text = "Single Line after Paragraphs"
        '
        'ConvertWW2
        '
        Me.ConvertWW2.Name = "ConvertWW2"
        Me.ConvertWW2.Size = New System.Drawing.Size(275, 22)
        Me.ConvertWW2.Text = "Double Line after Paragraphs"
        '
        'mnuwordwrap
        '
        Me.mnuwordwrap.Name = "mnuwordwrap"
        Me.mnuwordwrap.Size = New System.Drawing.Size(275, 22)
        Me.mnuwordwrap.Text = "Extreme Word Wrap"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(272, 6)
        '
        'ConvertSpell
        '
        Me.ConvertSpell.Name = "ConvertSpell"
        Me.ConvertSpell.ShowShortcutKeys = False
        Me.ConvertSpell.Size = New System.Drawing.Size(275, 22)
        Me.ConvertSpell.Text = "Fix Some Spell Errors"
        '
        'mnu2spaces
        '
        Me.mnu2spaces.CheckOnClick = True
        Me.mnu2spaces.Name = "mnu2spaces"
        Me.mnu2spaces.Size = New System.Drawing.Size(275, 22)
        Me.mnu2spaces.Text = "2 spaces after sentences?  Click for yes"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(272, 6)
        '
        'ConvertB2A
        '
        Me.ConvertB2A.Name = "ConvertB2A"
        Me.ConvertB2A.Size = New System.Drawing.Size(275, 22)
        Me.ConvertB2A.Text = "British to American Spelling"
        '
        'ConvertA2B
        '
        Me.ConvertA2B.Name = "ConvertA2B"
        Me.ConvertA2B.Size = New System.Drawing.Size(275, 22)
        Me.ConvertA2B.Text = "American to British Spelling"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(272, 6)
        '
        'ConvertReset
        '
        Me.ConvertReset.Name = "ConvertReset"
        Me.ConvertReset.Size = New System.Drawing.Size(275, 22)
        Me.ConvertReset.Text = "Readable (Make All 17 point type)"
        '
        'mnuseveral
        '
        Me.mnuseveral.Name = "mnuseveral"
        Me.mnuseveral.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuseveral.Size = New System.Drawing.Size(275, 22)
        Me.mnuseveral.Text = "Do Several"
        Me.mnuseveral.Visible = False
        '
        'mnucolor
        '
        Me.mnucolor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBlack, Me.mnuRed, Me.mnuGreen, Me.mnuBlue, Me.mnuWhite, Me.mnuYellow, Me.mnuMagenta, Me.mnuAqua, Me.ToolStripSeparator13, Me.mnudarkred, Me.mnudarkgreen, Me.mnudarkblue, Me.mnubrown, Me.mnuskyblue, Me.mnugold, Me.mnupink, Me.mnugray, Me.mnudarkgray, Me.ToolStripSeparator14, Me.mnudarkorange, Me.darkslateblue, Me.darkorchid, Me.darkseagreen, Me.mnudarkviolet, Me.mnudeeppink, Me.mnudarkturquoise, Me.mnudeepskyblue})
        Me.mnucolor.Name = "mnucolor"
        Me.mnucolor.Size = New System.Drawing.Size(48, 20)
        Me.mnucolor.Text = "Color"
        '
        'mnuBlack
        '
        Me.mnuBlack.Name = "mnuBlack"
        Me.mnuBlack.Size = New System.Drawing.Size(154, 22)
        Me.mnuBlack.Text = "Black"
        '
        'mnuRed
        '
        Me.mnuRed.Name = "mnuRed"
        Me.mnuRed.Size = New System.Drawing.Size(154, 22)
        Me.mnuRed.Text = "Red"
        '
        'mnuGreen
        '
        Me.mnuGreen.Name = "mnuGreen"
        Me.mnuGreen.Size = New System.Drawing.Size(154, 22)
        Me.mnuGreen.Text = "Green"
        '
        'mnuBlue
        '
        Me.mnuBlue.Name = "mnuBlue"
        Me.mnuBlue.Size = New System.Drawing.Size(154, 22)
        Me.mnuBlue.Text = "Blue"
        '
        'mnuWhite
        '
        Me.mnuWhite.Name = "mnuWhite"
        Me.mnuWhite.Size = New System.Drawing.Size(154, 22)
        Me.mnuWhite.Text = "White"
        '
        'mnuYellow
        '
        Me.mnuYellow.Name = "mnuYellow"
        Me.mnuYellow.Size = New System.Drawing.Size(154, 22)
        Me.mnuYellow.Text = "Yellow"
        '
        'mnuMagenta
        '
        Me.mnuMagenta.Name = "mnuMagenta"
        Me.mnuMagenta.Size = New System.Drawing.Size(154, 22)
        Me.mnuMagenta.Text = "Magenta"
        '
        'mnuAqua
        '
        Me.mnuAqua.Name = "mnuAqua"
        Me.mnuAqua.Size = New System.Drawing.Size(154, 22)
        Me.mnuAqua.Text = "Aqua"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(151, 6)
        '
        'mnudarkred
        '
        Me.mnudarkred.Name = "mnudarkred"
        Me.mnudarkred.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkred.Text = "Dark Red"
        '
        'mnudarkgreen
        '
        Me.mnudarkgreen.Name = "mnudarkgreen"
        Me.mnudarkgreen.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkgreen.Text = "Dark Green"
        '
        'mnudarkblue
        '
        Me.mnudarkblue.Name = "mnudarkblue"
        Me.mnudarkblue.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkblue.Text = "Dark Blue"
        '
        'mnubrown
        '
        Me.mnubrown.Name = "mnubrown"
        Me.mnubrown.Size = New System.Drawing.Size(154, 22)
        Me.mnubrown.Text = "Brown"
        '
        'mnuskyblue
        '
        Me.mnuskyblue.Name = "mnuskyblue"
        Me.mnuskyblue.Size = New System.Drawing.Size(154, 22)
        Me.mnuskyblue.Text = "Sky Blue"
        '
        'mnugold
        '
        Me.mnugold.Name = "mnugold"
        Me.mnugold.Size = New System.Drawing.Size(154, 22)
        Me.mnugold.Text = "Gold"
        '
        'mnupink
        '
        Me.mnupink.Name = "mnupink"
        Me.mnupink.Size = New System.Drawing.Size(154, 22)
        Me.mnupink.Text = "Pink"
        '
        'mnugray
        '
        Me.mnugray.Name = "mnugray"
        Me.mnugray.Size = New System.Drawing.Size(154, 22)
        Me.mnugray.Text = "Gray"
        '
        'mnudarkgray
        '
        Me.mnudarkgray.Name = "mnudarkgray"
        Me.mnudarkgray.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkgray.Text = "Dark Slate Gray"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(151, 6)
        '
        'mnudarkorange
        '
        Me.mnudarkorange.Name = "mnudarkorange"
        Me.mnudarkorange.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkorange.Text = "Dark Orange"
        '
        'darkslateblue
        '
        Me.darkslateblue.Name = "darkslateblue"
        Me.darkslateblue.Size = New System.Drawing.Size(154, 22)
        Me.darkslateblue.Text = "Dark Slate Blue"
        '
        'darkorchid
        '
        Me.darkorchid.Name = "darkorchid"
        Me.darkorchid.Size = New System.Drawing.Size(154, 22)
        Me.darkorchid.Text = "Dark Orchid"
        '
        'darkseagreen
        '
        Me.darkseagreen.Name = "darkseagreen"
        Me.darkseagreen.Size = New System.Drawing.Size(154, 22)
        Me.darkseagreen.Text = "Dark Sea Green"
        '
        'mnudarkviolet
        '
        Me.mnudarkviolet.Name = "mnudarkviolet"
        Me.mnudarkviolet.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkviolet.Text = "Dark Violet"
        '
        'mnudeeppink
        '
        Me.mnudeeppink.Name = "mnudeeppink"
        Me.mnudeeppink.Size = New System.Drawing.Size(154, 22)
        Me.mnudeeppink.Text = "Deep Pink"
        '
        'mnudarkturquoise
        '
        Me.mnudarkturquoise.Name = "mnudarkturquoise"
        Me.mnudarkturquoise.Size = New System.Drawing.Size(154, 22)
        Me.mnudarkturquoise.Text = "Dark Turquoise"
        '
        'mnudeepskyblue
        '
        Me.mnudeepskyblue.Name = "mnudeepskyblue"
        Me.mnudeepskyblue.Size = New System.Drawing.Size(154, 22)
        Me.mnudeepskyblue.Text = "Deep Sky Blue"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator5, Me.mnuhelpgeneral, Me.HELPChangeFontTypeSizeStyleToolStripMenuItem, Me.mnuhelpclip, Me.HELPF7SpellCheckerToolStripMenuItem, Me.mnuhelppictures, Me.mnuhelptips, Me.HELPTroubleshootingToolStripMenuItem, Me.HELPSomeAmericanEnglishGrammarToolStripMenuItem, Me.mnuhelpreturn, Me.ToolStripSeparator17, Me.numberofcharacters, Me.ToolStripSeparator18, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(91, 20)
        Me.HelpToolStripMenuItem.Text = "&Help and Info"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(294, 6)
        '
        'mnuhelpgeneral
        '
        Me.mnuhelpgeneral.Name = "mnuhelpgeneral"
        Me.mnuhelpgeneral.Size = New System.Drawing.Size(297, 22)
        Me.mnuhelpgeneral.Text = "HELP - General"
        '
        'HELPChangeFontTypeSizeStyleToolStripMenuItem
        '
        Me.HELPChangeFontTypeSizeStyleToolStripMenuItem.Name = "HELPChangeFontTypeSizeStyleToolStripMenuItem"
        Me.HELPChangeFontTypeSizeStyleToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.HELPChangeFontTypeSizeStyleToolStripMenuItem.Text = "HELP - Change Font, type, size, style"
        '
        'mnuhelpclip
        '
        Me.mnuhelpclip.Name = "mnuhelpclip"
        Me.mnuhelpclip.Size = New System.Drawing.Size(297, 22)
        Me.mnuhelpclip.Text = "HELP - Clipboard, Convert"
        '
        'HELPF7SpellCheckerToolStripMenuItem
        '
        Me.HELPF7SpellCheckerToolStripMenuItem.Name = "HELPF7SpellCheckerToolStripMenuItem"
        Me.HELPF7SpellCheckerToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.HELPF7SpellCheckerToolStripMenuItem.Text = "HELP - f7 Spell Checker"
        '
        'mnuhelppictures
        '
        Me.mnuhelppictures.Name = "mnuhelppictures"
        Me.mnuhelppictures.Size = New System.Drawing.Size(297, 22)
        Me.mnuhelppictures.Text = "HELP - Pictures and Printing"
        '
        'mnuhelptips
        '
        Me.mnuhelptips.Name = "mnuhelptips"
        Me.mnuhelptips.Size = New System.Drawing.Size(297, 22)
        Me.mnuhelptips.Text = "HELP - Tips and Info"
        '
        'HELPTroubleshootingToolStripMenuItem
        '
        Me.HELPTroubleshootingToolStripMenuItem.Name = "HELPTroubleshootingToolStripMenuItem"
        Me.HELPTroubleshootingToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.HELPTroubleshootingToolStripMenuItem.Text = "HELP - Tips and Troubleshooting"
        '
        'HELPSomeAmericanEnglishGrammarToolStripMenuItem
        '
        Me.HELPSomeAmericanEnglishGrammarToolStripMenuItem.Name = "HELPSomeAmericanEnglishGrammarToolStripMenuItem"
        Me.HELPSomeAmericanEnglishGrammarToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.HELPSomeAmericanEnglishGrammarToolStripMenuItem.Text = "HELP - Some American English Grammar"
        '
        'mnuhelpreturn
        '
        Me.mnuhelpreturn.Name = "mnuhelpreturn"
        Me.mnuhelpreturn.Size = New System.Drawing.Size(297, 22)
        Me.mnuhelpreturn.Text = "RETURN from Help Screens"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(294, 6)
        '
        'numberofcharacters
        '
        Me.numberofcharacters.Name = "numberofcharacters"
        Me.numberofcharacters.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.numberofcharacters.Size = New System.Drawing.Size(297, 22)
        Me.numberofcharacters.Text = "Number of Characters and Words total"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(294, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(297, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'txtfind
        '
        Me.txtfind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfind.Location = New System.Drawing.Point(233, 58)
        Me.txtfind.Name = "txtfind"
        Me.txtfind.Size = New System.Drawing.Size(159, 21)
        Me.txtfind.TabIndex = 20
        Me.txtfind.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtreplace
        '
        Me.txtreplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtreplace.Location = New System.Drawing.Point(457, 57)
        Me.txtreplace.Name = "txtreplace"
        Me.txtreplace.Size = New System.Drawing.Size(159, 21)
        Me.txtreplace.TabIndex = 21
        Me.txtreplace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdOptions
        '
        Me.cmdOptions.BackColor = System.Drawing.Color.GreenYellow
        Me.cmdOptions.Location = New System.Drawing.Point(100, 54)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(73, 30)
        Me.cmdOptions.TabIndex = 22
        Me.cmdOptions.Text = "NORMAL"
        Me.cmdOptions.UseVisualStyleBackColor = False
        '
        'cmdfind
        '
        Me.cmdfind.Location = New System.Drawing.Point(180, 57)
        Me.cmdfind.Name = "cmdfind"
        Me.cmdfind.Size = New System.Drawing.Size(50, 20)
        Me.cmdfind.TabIndex = 23
        Me.cmdfind.Text = "FIND"
        Me.cmdfind.UseVisualStyleBackColor = True
        '
        'cmdreplace
        '
        Me.cmdreplace.Location = New System.Drawing.Point(392, 58)
        Me.cmdreplace.Name = "cmdreplace"
        Me.cmdreplace.Size = New System.Drawing.Size(64, 20)
        Me.cmdreplace.TabIndex = 24
        Me.cmdreplace.Text = "REPLACE"
        Me.cmdreplace.UseVisualStyleBackColor = True
        '
        'cmdreplaceall
        '
        Me.cmdreplaceall.Location = New System.Drawing.Point(616, 57)
        Me.cmdreplaceall.Name = "cmdreplaceall"
        Me.cmdreplaceall.Size = New System.Drawing.Size(79, 20)
        Me.cmdreplaceall.TabIndex = 25
        Me.cmdreplaceall.Text = "Replace ALL"
        Me.cmdreplaceall.UseVisualStyleBackColor = True
        '
        'cmdplus
        '
        Me.cmdplus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdplus.Location = New System.Drawing.Point(33, 52)
        Me.cmdplus.Name = "cmdplus"
        Me.cmdplus.Size = New System.Drawing.Size(31, 35)
        Me.cmdplus.TabIndex = 26
        Me.cmdplus.Text = "A"
        Me.cmdplus.UseVisualStyleBackColor = True
        '
        'brushlight
        '
        Me.brushlight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brushlight.Image = CType(resources.GetObject("brushlight.Image"), System.Drawing.Image)
        Me.brushlight.Location = New System.Drawing.Point(737, 54)
        Me.brushlight.Name = "brushlight"
        Me.brushlight.Size = New System.Drawing.Size(32, 25)
        Me.brushlight.TabIndex = 27
        Me.brushlight.TabStop = False
        Me.brushlight.UseVisualStyleBackColor = True
        Me.brushlight.Visible = False
        '
        'brushred
        '
        Me.brushred.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brushred.Image = CType(resources.GetObject("brushred.Image"), System.Drawing.Image)
        Me.brushred.Location = New System.Drawing.Point(715, 26)
        Me.brushred.Name = "brushred"
        Me.brushred.Size = New System.Drawing.Size(36, 25)
        Me.brushred.TabIndex = 28
        Me.brushred.TabStop = False
        Me.brushred.UseVisualStyleBackColor = True
        Me.brushred.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Bulletrtf
        '
        Me.Bulletrtf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bulletrtf.Location = New System.Drawing.Point(527, 26)
        Me.Bulletrtf.Name = "Bulletrtf"
        Me.Bulletrtf.Size = New System.Drawing.Size(32, 25)
        Me.Bulletrtf.TabIndex = 29
        Me.Bulletrtf.Text = "Br"
        Me.Bulletrtf.UseVisualStyleBackColor = True
        '
        'Bullet
        '
        Me.Bullet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bullet.Location = New System.Drawing.Point(558, 26)
        Me.Bullet.Name = "Bullet"
        Me.Bullet.Size = New System.Drawing.Size(32, 25)
        Me.Bullet.TabIndex = 30
        Me.Bullet.Text = "Bt"
        Me.Bullet.UseVisualStyleBackColor = True
        '
        'test
        '
        Me.test.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.test.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.test.Location = New System.Drawing.Point(690, 56)
        Me.test.Name = "test"
        Me.test.Size = New System.Drawing.Size(50, 25)
        Me.test.TabIndex = 31
        Me.test.Text = "TEST"
        Me.test.UseVisualStyleBackColor = False
        Me.test.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 85)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(288, 29)
        Me.ProgressBar1.TabIndex = 32
        Me.ProgressBar1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        '
        'PageSetupDialog1
        '
        '
        'cmdpar
        '
        Me.cmdpar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpar.Location = New System.Drawing.Point(682, 26)
        Me.cmdpar.Name = "cmdpar"
        Me.cmdpar.Size = New System.Drawing.Size(32, 25)
        Me.cmdpar.TabIndex = 33
        Me.cmdpar.Text = "Par"
        Me.cmdpar.UseVisualStyleBackColor = True
        Me.cmdpar.Visible = False
        '
        'cmdptab
        '
        Me.cmdptab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdptab.Location = New System.Drawing.Point(618, 26)
        Me.cmdptab.Name = "cmdptab"
        Me.cmdptab.Size = New System.Drawing.Size(38, 25)
        Me.cmdptab.TabIndex = 34
        Me.cmdptab.Text = "Ptab"
        Me.cmdptab.UseVisualStyleBackColor = True
        '
        'web
        '
        Me.web.Location = New System.Drawing.Point(3, 575)
        Me.web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(133, 94)
        Me.web.TabIndex = 35
        Me.web.Visible = False
        '
        'rtc
        '
        Me.rtc.Location = New System.Drawing.Point(3, 85)
        Me.rtc.Name = "rtc"
        Me.rtc.Size = New System.Drawing.Size(91, 61)
        Me.rtc.TabIndex = 36
        Me.rtc.Text = ""
        Me.rtc.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'image1
        '
        Me.image1.Location = New System.Drawing.Point(3, 141)
        Me.image1.Name = "image1"
        Me.image1.Size = New System.Drawing.Size(100, 50)
        Me.image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.image1.TabIndex = 37
        Me.image1.TabStop = False
        Me.image1.Visible = False
        '
        'image2
        '
        Me.image2.Location = New System.Drawing.Point(3, 188)
        Me.image2.Name = "image2"
        Me.image2.Size = New System.Drawing.Size(100, 50)
        Me.image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.image2.TabIndex = 38
        Me.image2.TabStop = False
        Me.image2.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'imghelp1
        '
        Me.imghelp1.Image = CType(resources.GetObject("imghelp1.Image"), System.Drawing.Image)
        Me.imghelp1.Location = New System.Drawing.Point(100, 141)
        Me.imghelp1.Name = "imghelp1"
        Me.imghelp1.Size = New System.Drawing.Size(100, 50)
        Me.imghelp1.TabIndex = 39
        Me.imghelp1.TabStop = False
        Me.imghelp1.Visible = False
        '
        'imghelp2
        '
        Me.imghelp2.Image = CType(resources.GetObject("imghelp2.Image"), System.Drawing.Image)
        Me.imghelp2.Location = New System.Drawing.Point(100, 188)
        Me.imghelp2.Name = "imghelp2"
        Me.imghelp2.Size = New System.Drawing.Size(100, 50)
        Me.imghelp2.TabIndex = 40
        Me.imghelp2.TabStop = False
        Me.imghelp2.Visible = False
        '
        'imghelp3
        '
        Me.imghelp3.Image = CType(resources.GetObject("imghelp3.Image"), System.Drawing.Image)
        Me.imghelp3.Location = New System.Drawing.Point(100, 238)
        Me.imghelp3.Name = "imghelp3"
        Me.imghelp3.Size = New System.Drawing.Size(100, 50)
        Me.imghelp3.TabIndex = 41
        Me.imghelp3.TabStop = False
        Me.imghelp3.Visible = False
        '
        'imghelp4
        '
        Me.imghelp4.Image = CType(resources.GetObject("imghelp4.Image"), System.Drawing.Image)
        Me.imghelp4.Location = New System.Drawing.Point(100, 285)
        Me.imghelp4.Name = "imghelp4"
        Me.imghelp4.Size = New System.Drawing.Size(100, 50)
        Me.imghelp4.TabIndex = 42
        Me.imghelp4.TabStop = False
        Me.imghelp4.Visible = False
        '
        'txtprogress
        '
        Me.txtprogress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtprogress.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprogress.Location = New System.Drawing.Point(30, 367)
        Me.txtprogress.Name = "txtprogress"
        Me.txtprogress.Size = New System.Drawing.Size(586, 31)
        Me.txtprogress.TabIndex = 43
        Me.txtprogress.Text = "- IN PROGRESS .... PLEASE WAIT -"
        Me.txtprogress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtprogress.Visible = False
        '
        'imghelp5
        '
        Me.imghelp5.Image = CType(resources.GetObject("imghelp5.Image"), System.Drawing.Image)
        Me.imghelp5.Location = New System.Drawing.Point(206, 141)
        Me.imghelp5.Name = "imghelp5"
        Me.imghelp5.Size = New System.Drawing.Size(100, 50)
        Me.imghelp5.TabIndex = 44
        Me.imghelp5.TabStop = False
        Me.imghelp5.Visible = False
        '
        'imghelp6
        '
        Me.imghelp6.Image = CType(resources.GetObject("imghelp6.Image"), System.Drawing.Image)
        Me.imghelp6.Location = New System.Drawing.Point(206, 188)
        Me.imghelp6.Name = "imghelp6"
        Me.imghelp6.Size = New System.Drawing.Size(100, 50)
        Me.imghelp6.TabIndex = 45
        Me.imghelp6.TabStop = False
        Me.imghelp6.Visible = False
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        '
        'cmdminus
        '
        Me.cmdminus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdminus.Location = New System.Drawing.Point(63, 52)
        Me.cmdminus.Name = "cmdminus"
        Me.cmdminus.Size = New System.Drawing.Size(31, 35)
        Me.cmdminus.TabIndex = 46
        Me.cmdminus.Text = "A"
        Me.cmdminus.UseVisualStyleBackColor = True
        '
        'cmdlarge
        '
        Me.cmdlarge.BackColor = System.Drawing.Color.LightGray
        Me.cmdlarge.Location = New System.Drawing.Point(3, 52)
        Me.cmdlarge.Name = "cmdlarge"
        Me.cmdlarge.Size = New System.Drawing.Size(31, 35)
        Me.cmdlarge.TabIndex = 47
        Me.cmdlarge.Text = "LG"
        Me.cmdlarge.UseVisualStyleBackColor = False
        '
        'imghelp7
        '
        Me.imghelp7.ErrorImage = CType(resources.GetObject("imghelp7.ErrorImage"), System.Drawing.Image)
        Me.imghelp7.Image = CType(resources.GetObject("imghelp7.Image"), System.Drawing.Image)
        Me.imghelp7.Location = New System.Drawing.Point(206, 238)
        Me.imghelp7.Name = "imghelp7"
        Me.imghelp7.Size = New System.Drawing.Size(100, 50)
        Me.imghelp7.TabIndex = 48
        Me.imghelp7.TabStop = False
        Me.imghelp7.Visible = False
        '
        'imghelp8
        '
        Me.imghelp8.Image = CType(resources.GetObject("imghelp8.Image"), System.Drawing.Image)
        Me.imghelp8.Location = New System.Drawing.Point(206, 285)
        Me.imghelp8.Name = "imghelp8"
        Me.imghelp8.Size = New System.Drawing.Size(100, 50)
        Me.imghelp8.TabIndex = 49
        Me.imghelp8.TabStop = False
        Me.imghelp8.Visible = False
        '
        'txtcolor
        '
        Me.txtcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcolor.Location = New System.Drawing.Point(335, 116)
        Me.txtcolor.Name = "txtcolor"
        Me.txtcolor.ReadOnly = True
        Me.txtcolor.Size = New System.Drawing.Size(224, 21)
        Me.txtcolor.TabIndex = 50
        '
        'lblcolor
        '
        Me.lblcolor.AutoSize = True
        Me.lblcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcolor.Location = New System.Drawing.Point(203, 119)
        Me.lblcolor.Name = "lblcolor"
        Me.lblcolor.Size = New System.Drawing.Size(117, 16)
        Me.lblcolor.TabIndex = 51
        Me.lblcolor.Text = "Current Text Color:"
        '
        'FindReplaceToolStripMenuItem
        '
        Me.FindReplaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DblSpaceWwToSingleToolStripMenuItem, Me.PWwToSingleToolStripMenuItem})
        Me.FindReplaceToolStripMenuItem.Name = "FindReplaceToolStripMenuItem"
        Me.FindReplaceToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.FindReplaceToolStripMenuItem.Text = "WordWrap"
        '
        'DblSpaceWwToSingleToolStripMenuItem
        '
        Me.DblSpaceWwToSingleToolStripMenuItem.Name = "DblSpaceWwToSingleToolStripMenuItem"
        Me.DblSpaceWwToSingleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.DblSpaceWwToSingleToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.DblSpaceWwToSingleToolStripMenuItem.Text = "DblSpace Ww to Single"
        '
        'PWwToSingleToolStripMenuItem
        '
        Me.PWwToSingleToolStripMenuItem.Name = "PWwToSingleToolStripMenuItem"
        Me.PWwToSingleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.PWwToSingleToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.PWwToSingleToolStripMenuItem.Text = "'.^p"" Ww to single"
        '
        'WordProc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(787, 857)
        Me.Controls.Add(Me.txtprogress)
        Me.Controls.Add(Me.image1)
        Me.Controls.Add(Me.lblcolor)
        Me.Controls.Add(Me.txtcolor)
        Me.Controls.Add(Me.imghelp8)
        Me.Controls.Add(Me.imghelp7)
        Me.Controls.Add(Me.cmdlarge)
        Me.Controls.Add(Me.cmdminus)
        Me.Controls.Add(Me.imghelp6)
        Me.Controls.Add(Me.imghelp5)
        Me.Controls.Add(Me.imghelp4)
        Me.Controls.Add(Me.imghelp3)
        Me.Controls.Add(Me.imghelp2)
        Me.Controls.Add(Me.imghelp1)
        Me.Controls.Add(Me.image2)
        Me.Controls.Add(Me.web)
        Me.Controls.Add(Me.rtc)
        Me.Controls.Add(Me.cmdptab)
        Me.Controls.Add(Me.cmdpar)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.test)
        Me.Controls.Add(Me.Bullet)
        Me.Controls.Add(Me.Bulletrtf)
        Me.Controls.Add(Me.brushred)
        Me.Controls.Add(Me.brushlight)
        Me.Controls.Add(Me.cmdplus)
        Me.Controls.Add(Me.cmdreplaceall)
        Me.Controls.Add(Me.cmdreplace)
        Me.Controls.Add(Me.cmdfind)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.txtreplace)
        Me.Controls.Add(Me.txtfind)
        Me.Controls.Add(Me.rtb)
        Me.Controls.Add(Me.FormatBrush)
        Me.Controls.Add(Me.LineNumber)
        Me.Controls.Add(Me.Store)
        Me.Controls.Add(Me.Undo)
        Me.Controls.Add(Me.Cut)
        Me.Controls.Add(Me.Strikeout)
        Me.Controls.Add(Me.Underline)
        Me.Controls.Add(Me.Italics)
        Me.Controls.Add(Me.Bold)
        Me.Controls.Add(Me.Normal)
        Me.Controls.Add(Me.cmdright)
        Me.Controls.Add(Me.cmdcenter)
        Me.Controls.Add(Me.cmdleft)
        Me.Controls.Add(Me.cbosize)
        Me.Controls.Add(Me.cbofont)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "WordProc"
        Me.Text = "cysarex RTF ""Composer"""
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
