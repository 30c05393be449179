<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tb1 = New System.Windows.Forms.TextBox()
        Me.tb6 = New System.Windows.Forms.TextBox()
        Me.btCSVTXTRead = New System.Windows.Forms.Button()
        Me.btShiftJISCode4 = New System.Windows.Forms.Button()
        Me.btMatch = New System.Windows.Forms.Button()
        Me.btCharacter2Unicode = New System.Windows.Forms.Button()
        Me.btFont = New System.Windows.Forms.Button()
        Me.btFileOpenDialog = New System.Windows.Forms.Button()
        Me.lbFullPath = New System.Windows.Forms.Label()
        Me.lbFileName = New System.Windows.Forms.Label()
        Me.btShiftJIS_Open = New System.Windows.Forms.Button()
        Me.btUTF16_Save = New System.Windows.Forms.Button()
        Me.tbShiftJISCode = New System.Windows.Forms.TextBox()
        Me.btShiftJISCharacter = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btShiftJISGaiji2MJUCSChar = New System.Windows.Forms.Button()
        Me.btShiftJISGaijiDictionalyOpen = New System.Windows.Forms.Button()
        Me.btASCIIHankakuKana = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFileOpen_Shift_JIS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSave_ShiftJIS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmResultSave_UTF16LE = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCharacterMJNumberSave_UTF16LE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.書式OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMeinTextBoxFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVersionInfornation = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tb5 = New System.Windows.Forms.TextBox()
        Me.lbFont = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btCharacterMJNumberUTF16_Save = New System.Windows.Forms.Button()
        Me.bt10To16 = New System.Windows.Forms.Button()
        Me.btUTF16LE = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btUnicodeCharacter = New System.Windows.Forms.Button()
        Me.tbUnicodeCode = New System.Windows.Forms.TextBox()
        Me.btUTF16LEGaiji = New System.Windows.Forms.Button()
        Me.btASCIIHankakuKanaGaiji = New System.Windows.Forms.Button()
        Me.cbMJGaiji = New System.Windows.Forms.CheckBox()
        Me.btUTF16 = New System.Windows.Forms.Button()
        Me.btShiftJIS = New System.Windows.Forms.Button()
        Me.cbShiftJISGaiji = New System.Windows.Forms.CheckBox()
        Me.btMJ999999Judge = New System.Windows.Forms.Button()
        Me.btOnkaInput = New System.Windows.Forms.Button()
        Me.tbOnka = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tb1
        '
        Me.tb1.Font = New System.Drawing.Font("IPAmj明朝", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tb1.ForeColor = System.Drawing.Color.Blue
        Me.tb1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.tb1.Location = New System.Drawing.Point(12, 55)
        Me.tb1.Multiline = True
        Me.tb1.Name = "tb1"
        Me.tb1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb1.Size = New System.Drawing.Size(680, 240)
        Me.tb1.TabIndex = 0
        Me.tb1.Text = ""
        '
        'tb6
        '
        Me.tb6.Font = New System.Drawing.Font("IPAmj明朝", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tb6.Location = New System.Drawing.Point(9, 713)
        Me.tb6.Multiline = True
        Me.tb6.Name = "tb6"
        Me.tb6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb6.Size = New System.Drawing.Size(489, 88)
        Me.tb6.TabIndex = 5
        '
        'btCSVTXTRead
        '
        Me.btCSVTXTRead.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btCSVTXTRead.ForeColor = System.Drawing.Color.Red
        Me.btCSVTXTRead.Location = New System.Drawing.Point(1351, 32)
        Me.btCSVTXTRead.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btCSVTXTRead.Name = "btCSVTXTRead"
        Me.btCSVTXTRead.Size = New System.Drawing.Size(171, 32)
        Me.btCSVTXTRead.TabIndex = 71
        Me.btCSVTXTRead.Text = "CSV TXT 読み込み"
        Me.btCSVTXTRead.UseVisualStyleBackColor = True
        '
        'btShiftJISCode4
        '
        Me.btShiftJISCode4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btShiftJISCode4.ForeColor = System.Drawing.Color.Red
        Me.btShiftJISCode4.Location = New System.Drawing.Point(1351, 163)
        Me.btShiftJISCode4.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btShiftJISCode4.Name = "btShiftJISCode4"
        Me.btShiftJISCode4.Size = New System.Drawing.Size(171, 32)
        Me.btShiftJISCode4.TabIndex = 72
        Me.btShiftJISCode4.Text = "Shift 外字領域 -> MJ"
        Me.btShiftJISCode4.UseVisualStyleBackColor = True
        '
        'btMatch
        '
        Me.btMatch.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btMatch.ForeColor = System.Drawing.Color.Red
        Me.btMatch.Location = New System.Drawing.Point(1351, 198)
        Me.btMatch.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btMatch.Name = "btMatch"
        Me.btMatch.Size = New System.Drawing.Size(199, 32)
        Me.btMatch.TabIndex = 73
        Me.btMatch.Text = "Match MJ > UCS・Char"
        Me.btMatch.UseVisualStyleBackColor = True
        '
        'btCharacter2Unicode
        '
        Me.btCharacter2Unicode.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btCharacter2Unicode.ForeColor = System.Drawing.Color.Black
        Me.btCharacter2Unicode.Location = New System.Drawing.Point(1370, 488)
        Me.btCharacter2Unicode.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btCharacter2Unicode.Name = "btCharacter2Unicode"
        Me.btCharacter2Unicode.Size = New System.Drawing.Size(190, 32)
        Me.btCharacter2Unicode.TabIndex = 74
        Me.btCharacter2Unicode.Text = "MJ文字 --> UCS"
        Me.btCharacter2Unicode.UseVisualStyleBackColor = True
        '
        'btFont
        '
        Me.btFont.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btFont.ForeColor = System.Drawing.Color.Red
        Me.btFont.Location = New System.Drawing.Point(1352, 121)
        Me.btFont.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btFont.Name = "btFont"
        Me.btFont.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btFont.Size = New System.Drawing.Size(199, 32)
        Me.btFont.TabIndex = 75
        Me.btFont.Text = "Font Dialog"
        Me.btFont.UseVisualStyleBackColor = True
        '
        'btFileOpenDialog
        '
        Me.btFileOpenDialog.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btFileOpenDialog.ForeColor = System.Drawing.Color.Red
        Me.btFileOpenDialog.Location = New System.Drawing.Point(1351, 394)
        Me.btFileOpenDialog.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btFileOpenDialog.Name = "btFileOpenDialog"
        Me.btFileOpenDialog.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.btFileOpenDialog.Size = New System.Drawing.Size(171, 32)
        Me.btFileOpenDialog.TabIndex = 76
        Me.btFileOpenDialog.Text = "Open File Dialog"
        Me.btFileOpenDialog.UseVisualStyleBackColor = True
        '
        'lbFullPath
        '
        Me.lbFullPath.AutoSize = True
        Me.lbFullPath.Font = New System.Drawing.Font("游ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbFullPath.Location = New System.Drawing.Point(1357, 352)
        Me.lbFullPath.Name = "lbFullPath"
        Me.lbFullPath.Size = New System.Drawing.Size(53, 16)
        Me.lbFullPath.TabIndex = 77
        Me.lbFullPath.Text = "FullPath"
        '
        'lbFileName
        '
        Me.lbFileName.AutoSize = True
        Me.lbFileName.Font = New System.Drawing.Font("游ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbFileName.Location = New System.Drawing.Point(1357, 368)
        Me.lbFileName.Name = "lbFileName"
        Me.lbFileName.Size = New System.Drawing.Size(61, 16)
        Me.lbFileName.TabIndex = 78
        Me.lbFileName.Text = "FileName"
        '
        'btShiftJIS_Open
        '
        Me.btShiftJIS_Open.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btShiftJIS_Open.ForeColor = System.Drawing.Color.Red
        Me.btShiftJIS_Open.Location = New System.Drawing.Point(1352, 291)
        Me.btShiftJIS_Open.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btShiftJIS_Open.Name = "btShiftJIS_Open"
        Me.btShiftJIS_Open.Size = New System.Drawing.Size(190, 32)
        Me.btShiftJIS_Open.TabIndex = 79
        Me.btShiftJIS_Open.Text = "ファイルを開く(Shift_JIS)"
        Me.btShiftJIS_Open.UseVisualStyleBackColor = True
        '
        'btUTF16_Save
        '
        Me.btUTF16_Save.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btUTF16_Save.ForeColor = System.Drawing.Color.Black
        Me.btUTF16_Save.Location = New System.Drawing.Point(1072, 458)
        Me.btUTF16_Save.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btUTF16_Save.Name = "btUTF16_Save"
        Me.btUTF16_Save.Size = New System.Drawing.Size(190, 32)
        Me.btUTF16_Save.TabIndex = 80
        Me.btUTF16_Save.Text = "保存 (UTF-16 LE)"
        Me.btUTF16_Save.UseVisualStyleBackColor = True
        '
        'tbShiftJISCode
        '
        Me.tbShiftJISCode.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbShiftJISCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tbShiftJISCode.Location = New System.Drawing.Point(19, 32)
        Me.tbShiftJISCode.Margin = New System.Windows.Forms.Padding(4)
        Me.tbShiftJISCode.Name = "tbShiftJISCode"
        Me.tbShiftJISCode.Size = New System.Drawing.Size(62, 27)
        Me.tbShiftJISCode.TabIndex = 1
        Me.tbShiftJISCode.Text = "F040"
        Me.tbShiftJISCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btShiftJISCharacter
        '
        Me.btShiftJISCharacter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btShiftJISCharacter.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btShiftJISCharacter.Location = New System.Drawing.Point(83, 27)
        Me.btShiftJISCharacter.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btShiftJISCharacter.Name = "btShiftJISCharacter"
        Me.btShiftJISCharacter.Size = New System.Drawing.Size(128, 36)
        Me.btShiftJISCharacter.TabIndex = 0
        Me.btShiftJISCharacter.Text = "Shift_JIS 文字 入力"
        Me.btShiftJISCharacter.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 17)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "私用領域 (F040) ～ (F9FC)"
        '
        'btShiftJISGaiji2MJUCSChar
        '
        Me.btShiftJISGaiji2MJUCSChar.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btShiftJISGaiji2MJUCSChar.ForeColor = System.Drawing.Color.Red
        Me.btShiftJISGaiji2MJUCSChar.Location = New System.Drawing.Point(1352, 236)
        Me.btShiftJISGaiji2MJUCSChar.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btShiftJISGaiji2MJUCSChar.Name = "btShiftJISGaiji2MJUCSChar"
        Me.btShiftJISGaiji2MJUCSChar.Size = New System.Drawing.Size(200, 32)
        Me.btShiftJISGaiji2MJUCSChar.TabIndex = 84
        Me.btShiftJISGaiji2MJUCSChar.Text = "Shift 外字領域 -> MJ > UCS・Char"
        Me.btShiftJISGaiji2MJUCSChar.UseVisualStyleBackColor = True
        '
        'btShiftJISGaijiDictionalyOpen
        '
        Me.btShiftJISGaijiDictionalyOpen.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btShiftJISGaijiDictionalyOpen.ForeColor = System.Drawing.Color.Red
        Me.btShiftJISGaijiDictionalyOpen.Location = New System.Drawing.Point(1351, 71)
        Me.btShiftJISGaijiDictionalyOpen.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btShiftJISGaijiDictionalyOpen.Name = "btShiftJISGaijiDictionalyOpen"
        Me.btShiftJISGaijiDictionalyOpen.Size = New System.Drawing.Size(256, 32)
        Me.btShiftJISGaijiDictionalyOpen.TabIndex = 85
        Me.btShiftJISGaijiDictionalyOpen.Text = "「Shift_JIS外字・MJ文字図形名対応表」を開く"
        Me.btShiftJISGaijiDictionalyOpen.UseVisualStyleBackColor = True
        '
        'btASCIIHankakuKana
        '
        Me.btASCIIHankakuKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btASCIIHankakuKana.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btASCIIHankakuKana.ForeColor = System.Drawing.Color.DarkBlue
        Me.btASCIIHankakuKana.Location = New System.Drawing.Point(1072, 229)
        Me.btASCIIHankakuKana.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btASCIIHankakuKana.Name = "btASCIIHankakuKana"
        Me.btASCIIHankakuKana.Size = New System.Drawing.Size(190, 36)
        Me.btASCIIHankakuKana.TabIndex = 86
        Me.btASCIIHankakuKana.Text = "実行 (Shift_JIS)"
        Me.btASCIIHankakuKana.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.書式OToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(944, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmFileOpen_Shift_JIS, Me.ToolStripSeparator2, Me.tsmSave_ShiftJIS, Me.tsmResultSave_UTF16LE, Me.tsmCharacterMJNumberSave_UTF16LE, Me.ToolStripSeparator1, Me.tsmExit})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'tsmFileOpen_Shift_JIS
        '
        Me.tsmFileOpen_Shift_JIS.Name = "tsmFileOpen_Shift_JIS"
        Me.tsmFileOpen_Shift_JIS.Size = New System.Drawing.Size(319, 22)
        Me.tsmFileOpen_Shift_JIS.Text = "開く(Shift_JIS) (&O)..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(316, 6)
        '
        'tsmSave_ShiftJIS
        '
        Me.tsmSave_ShiftJIS.Name = "tsmSave_ShiftJIS"
        Me.tsmSave_ShiftJIS.Size = New System.Drawing.Size(319, 22)
        Me.tsmSave_ShiftJIS.Text = "[Shift_JIS文字、外字]の保存(Shift_JIS)(&S)..."
        '
        'tsmResultSave_UTF16LE
        '
        Me.tsmResultSave_UTF16LE.Name = "tsmResultSave_UTF16LE"
        Me.tsmResultSave_UTF16LE.Size = New System.Drawing.Size(319, 22)
        Me.tsmResultSave_UTF16LE.Text = "[実行結果]の保存(UTF-16 LE) (&A)..."
        '
        'tsmCharacterMJNumberSave_UTF16LE
        '
        Me.tsmCharacterMJNumberSave_UTF16LE.Name = "tsmCharacterMJNumberSave_UTF16LE"
        Me.tsmCharacterMJNumberSave_UTF16LE.Size = New System.Drawing.Size(319, 22)
        Me.tsmCharacterMJNumberSave_UTF16LE.Text = "[文字 + MJ文字図形名]の保存(UTF-16 LE) (&M)..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(316, 6)
        '
        'tsmExit
        '
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Size = New System.Drawing.Size(319, 22)
        Me.tsmExit.Text = "終了(&X)"
        '
        '書式OToolStripMenuItem
        '
        Me.書式OToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMeinTextBoxFont})
        Me.書式OToolStripMenuItem.Name = "書式OToolStripMenuItem"
        Me.書式OToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.書式OToolStripMenuItem.Text = "書式(&O)"
        '
        'tsmMeinTextBoxFont
        '
        Me.tsmMeinTextBoxFont.Name = "tsmMeinTextBoxFont"
        Me.tsmMeinTextBoxFont.Size = New System.Drawing.Size(130, 22)
        Me.tsmMeinTextBoxFont.Text = "フォント(&F)..."
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmVersionInfornation})
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'tsmVersionInfornation
        '
        Me.tsmVersionInfornation.Name = "tsmVersionInfornation"
        Me.tsmVersionInfornation.Size = New System.Drawing.Size(158, 22)
        Me.tsmVersionInfornation.Text = "バージョン情報(&A)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(1059, 435)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 18)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "■ 実行結果の保存"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(1357, 465)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 18)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "■ 実行結果の詳細"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(1061, 208)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(199, 18)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "■ Shift_JIS 外字 --> MJ文字 変換"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 18)
        Me.Label6.TabIndex = 92
        Me.Label6.Text = "・Shift_JIS文字、外字"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 691)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 18)
        Me.Label11.TabIndex = 97
        Me.Label11.Text = "■実行結果"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 300)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 18)
        Me.Label10.TabIndex = 107
        Me.Label10.Text = "・実行結果"
        '
        'tb5
        '
        Me.tb5.Font = New System.Drawing.Font("IPAmj明朝", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tb5.ForeColor = System.Drawing.Color.Red
        Me.tb5.Location = New System.Drawing.Point(12, 321)
        Me.tb5.Multiline = True
        Me.tb5.Name = "tb5"
        Me.tb5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tb5.Size = New System.Drawing.Size(680, 240)
        Me.tb5.TabIndex = 2
        '
        'lbFont
        '
        Me.lbFont.AutoSize = True
        Me.lbFont.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbFont.Location = New System.Drawing.Point(443, 34)
        Me.lbFont.Name = "lbFont"
        Me.lbFont.Size = New System.Drawing.Size(156, 18)
        Me.lbFont.TabIndex = 108
        Me.lbFont.Text = "[フォント] IPAmj明朝　24"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(1059, 510)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(177, 18)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "■ 文字 + MJ文字図形名の保存"
        '
        'btCharacterMJNumberUTF16_Save
        '
        Me.btCharacterMJNumberUTF16_Save.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btCharacterMJNumberUTF16_Save.ForeColor = System.Drawing.Color.Black
        Me.btCharacterMJNumberUTF16_Save.Location = New System.Drawing.Point(1070, 530)
        Me.btCharacterMJNumberUTF16_Save.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btCharacterMJNumberUTF16_Save.Name = "btCharacterMJNumberUTF16_Save"
        Me.btCharacterMJNumberUTF16_Save.Size = New System.Drawing.Size(190, 32)
        Me.btCharacterMJNumberUTF16_Save.TabIndex = 109
        Me.btCharacterMJNumberUTF16_Save.Text = "保存 (UTF-16 LE)"
        Me.btCharacterMJNumberUTF16_Save.UseVisualStyleBackColor = True
        '
        'bt10To16
        '
        Me.bt10To16.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.bt10To16.Location = New System.Drawing.Point(1370, 531)
        Me.bt10To16.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.bt10To16.Name = "bt10To16"
        Me.bt10To16.Size = New System.Drawing.Size(132, 32)
        Me.bt10To16.TabIndex = 111
        Me.bt10To16.Text = "10進数 --> 16進数"
        Me.bt10To16.UseVisualStyleBackColor = True
        '
        'btUTF16LE
        '
        Me.btUTF16LE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btUTF16LE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btUTF16LE.ForeColor = System.Drawing.Color.Maroon
        Me.btUTF16LE.Location = New System.Drawing.Point(1072, 309)
        Me.btUTF16LE.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btUTF16LE.Name = "btUTF16LE"
        Me.btUTF16LE.Size = New System.Drawing.Size(190, 36)
        Me.btUTF16LE.TabIndex = 112
        Me.btUTF16LE.Text = "実行 (UTF-16 LE)"
        Me.btUTF16LE.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(1063, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(171, 18)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "■ コード・MJ入力 (Unicode)"
        Me.Label8.UseWaitCursor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(1084, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(168, 18)
        Me.Label9.TabIndex = 115
        Me.Label9.Text = "ユーザ外字 (E000) ～ (F8FF)"
        '
        'btUnicodeCharacter
        '
        Me.btUnicodeCharacter.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btUnicodeCharacter.Location = New System.Drawing.Point(1192, 141)
        Me.btUnicodeCharacter.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btUnicodeCharacter.Name = "btUnicodeCharacter"
        Me.btUnicodeCharacter.Size = New System.Drawing.Size(70, 32)
        Me.btUnicodeCharacter.TabIndex = 114
        Me.btUnicodeCharacter.Text = "外字 入力"
        Me.btUnicodeCharacter.UseVisualStyleBackColor = True
        '
        'tbUnicodeCode
        '
        Me.tbUnicodeCode.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbUnicodeCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.tbUnicodeCode.Location = New System.Drawing.Point(1074, 144)
        Me.tbUnicodeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.tbUnicodeCode.Name = "tbUnicodeCode"
        Me.tbUnicodeCode.Size = New System.Drawing.Size(117, 27)
        Me.tbUnicodeCode.TabIndex = 113
        Me.tbUnicodeCode.Text = "1B002"
        Me.tbUnicodeCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btUTF16LEGaiji
        '
        Me.btUTF16LEGaiji.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btUTF16LEGaiji.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btUTF16LEGaiji.ForeColor = System.Drawing.Color.Maroon
        Me.btUTF16LEGaiji.Location = New System.Drawing.Point(1072, 349)
        Me.btUTF16LEGaiji.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btUTF16LEGaiji.Name = "btUTF16LEGaiji"
        Me.btUTF16LEGaiji.Size = New System.Drawing.Size(190, 36)
        Me.btUTF16LEGaiji.TabIndex = 117
        Me.btUTF16LEGaiji.Text = "実行 (UTF-16 LE) 外字"
        Me.btUTF16LEGaiji.UseVisualStyleBackColor = False
        '
        'btASCIIHankakuKanaGaiji
        '
        Me.btASCIIHankakuKanaGaiji.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btASCIIHankakuKanaGaiji.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btASCIIHankakuKanaGaiji.ForeColor = System.Drawing.Color.DarkBlue
        Me.btASCIIHankakuKanaGaiji.Location = New System.Drawing.Point(1072, 269)
        Me.btASCIIHankakuKanaGaiji.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btASCIIHankakuKanaGaiji.Name = "btASCIIHankakuKanaGaiji"
        Me.btASCIIHankakuKanaGaiji.Size = New System.Drawing.Size(190, 36)
        Me.btASCIIHankakuKanaGaiji.TabIndex = 118
        Me.btASCIIHankakuKanaGaiji.Text = "実行 (Shift_JIS) 外字"
        Me.btASCIIHankakuKanaGaiji.UseVisualStyleBackColor = False
        '
        'cbMJGaiji
        '
        Me.cbMJGaiji.AutoSize = True
        Me.cbMJGaiji.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbMJGaiji.Location = New System.Drawing.Point(1062, 390)
        Me.cbMJGaiji.Name = "cbMJGaiji"
        Me.cbMJGaiji.Size = New System.Drawing.Size(269, 22)
        Me.cbMJGaiji.TabIndex = 119
        Me.cbMJGaiji.Text = "私用領域の文字を使う (文字基盤にない文字)"
        Me.cbMJGaiji.UseVisualStyleBackColor = True
        '
        'btUTF16
        '
        Me.btUTF16.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btUTF16.Location = New System.Drawing.Point(1270, 329)
        Me.btUTF16.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btUTF16.Name = "btUTF16"
        Me.btUTF16.Size = New System.Drawing.Size(67, 32)
        Me.btUTF16.TabIndex = 120
        Me.btUTF16.Text = "UTF"
        Me.btUTF16.UseVisualStyleBackColor = True
        '
        'btShiftJIS
        '
        Me.btShiftJIS.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btShiftJIS.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btShiftJIS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btShiftJIS.Location = New System.Drawing.Point(29, 23)
        Me.btShiftJIS.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btShiftJIS.Name = "btShiftJIS"
        Me.btShiftJIS.Size = New System.Drawing.Size(184, 40)
        Me.btShiftJIS.TabIndex = 0
        Me.btShiftJIS.Text = "Shift_JIS -> MJ文字  実行"
        Me.btShiftJIS.UseVisualStyleBackColor = False
        '
        'cbShiftJISGaiji
        '
        Me.cbShiftJISGaiji.AutoSize = True
        Me.cbShiftJISGaiji.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbShiftJISGaiji.Location = New System.Drawing.Point(28, 68)
        Me.cbShiftJISGaiji.Name = "cbShiftJISGaiji"
        Me.cbShiftJISGaiji.Size = New System.Drawing.Size(185, 38)
        Me.cbShiftJISGaiji.TabIndex = 122
        Me.cbShiftJISGaiji.Text = "MJ文字情報基盤にない文字は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "私用領域の文字をそのまま使う "
        Me.cbShiftJISGaiji.UseVisualStyleBackColor = True
        '
        'btMJ999999Judge
        '
        Me.btMJ999999Judge.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btMJ999999Judge.Location = New System.Drawing.Point(1132, 65)
        Me.btMJ999999Judge.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btMJ999999Judge.Name = "btMJ999999Judge"
        Me.btMJ999999Judge.Size = New System.Drawing.Size(130, 32)
        Me.btMJ999999Judge.TabIndex = 123
        Me.btMJ999999Judge.Text = "Unicode -> MJ"
        Me.btMJ999999Judge.UseVisualStyleBackColor = True
        '
        'btOnkaInput
        '
        Me.btOnkaInput.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btOnkaInput.Location = New System.Drawing.Point(1132, 29)
        Me.btOnkaInput.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.btOnkaInput.Name = "btOnkaInput"
        Me.btOnkaInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btOnkaInput.Size = New System.Drawing.Size(130, 32)
        Me.btOnkaInput.TabIndex = 124
        Me.btOnkaInput.Text = "変体仮名音価 入力"
        Me.btOnkaInput.UseVisualStyleBackColor = True
        '
        'tbOnka
        '
        Me.tbOnka.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbOnka.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.tbOnka.Location = New System.Drawing.Point(1074, 32)
        Me.tbOnka.Margin = New System.Windows.Forms.Padding(4)
        Me.tbOnka.Name = "tbOnka"
        Me.tbOnka.Size = New System.Drawing.Size(54, 27)
        Me.tbOnka.TabIndex = 125
        Me.tbOnka.Text = "あ"
        Me.tbOnka.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbShiftJISCode)
        Me.GroupBox1.Controls.Add(Me.btShiftJISCharacter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(702, 135)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 100)
        Me.GroupBox1.TabIndex = 126
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Shift_JISコード"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbShiftJISGaiji)
        Me.GroupBox2.Controls.Add(Me.btShiftJIS)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(702, 360)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(230, 100)
        Me.GroupBox2.TabIndex = 127
        Me.GroupBox2.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 576)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbOnka)
        Me.Controls.Add(Me.btOnkaInput)
        Me.Controls.Add(Me.btMJ999999Judge)
        Me.Controls.Add(Me.btUTF16)
        Me.Controls.Add(Me.cbMJGaiji)
        Me.Controls.Add(Me.btASCIIHankakuKanaGaiji)
        Me.Controls.Add(Me.btUTF16LEGaiji)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btUnicodeCharacter)
        Me.Controls.Add(Me.tbUnicodeCode)
        Me.Controls.Add(Me.btUTF16LE)
        Me.Controls.Add(Me.bt10To16)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btCharacterMJNumberUTF16_Save)
        Me.Controls.Add(Me.lbFont)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tb5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btASCIIHankakuKana)
        Me.Controls.Add(Me.btShiftJISGaijiDictionalyOpen)
        Me.Controls.Add(Me.btShiftJISGaiji2MJUCSChar)
        Me.Controls.Add(Me.btUTF16_Save)
        Me.Controls.Add(Me.btShiftJIS_Open)
        Me.Controls.Add(Me.lbFileName)
        Me.Controls.Add(Me.lbFullPath)
        Me.Controls.Add(Me.btFileOpenDialog)
        Me.Controls.Add(Me.btFont)
        Me.Controls.Add(Me.btCharacter2Unicode)
        Me.Controls.Add(Me.btMatch)
        Me.Controls.Add(Me.btShiftJISCode4)
        Me.Controls.Add(Me.btCSVTXTRead)
        Me.Controls.Add(Me.tb6)
        Me.Controls.Add(Me.tb1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Shift_JIS外字 to MJ文字情報基盤 1.10"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tb1 As System.Windows.Forms.TextBox
    Friend WithEvents tb6 As System.Windows.Forms.TextBox
    Friend WithEvents btCSVTXTRead As System.Windows.Forms.Button
    Friend WithEvents btShiftJISCode4 As System.Windows.Forms.Button
    Friend WithEvents btMatch As System.Windows.Forms.Button
    Friend WithEvents btCharacter2Unicode As System.Windows.Forms.Button
    Friend WithEvents btFont As System.Windows.Forms.Button
    Friend WithEvents btFileOpenDialog As System.Windows.Forms.Button
    Friend WithEvents lbFullPath As System.Windows.Forms.Label
    Friend WithEvents lbFileName As System.Windows.Forms.Label
    Friend WithEvents btShiftJIS_Open As System.Windows.Forms.Button
    Friend WithEvents btUTF16_Save As System.Windows.Forms.Button
    Friend WithEvents tbShiftJISCode As System.Windows.Forms.TextBox
    Friend WithEvents btShiftJISCharacter As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btShiftJISGaiji2MJUCSChar As System.Windows.Forms.Button
    Friend WithEvents btShiftJISGaijiDictionalyOpen As System.Windows.Forms.Button
    Friend WithEvents btASCIIHankakuKana As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFileOpen_Shift_JIS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmResultSave_UTF16LE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 書式OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMeinTextBoxFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmVersionInfornation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tb5 As System.Windows.Forms.TextBox
    Friend WithEvents lbFont As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btCharacterMJNumberUTF16_Save As System.Windows.Forms.Button
    Friend WithEvents tsmCharacterMJNumberSave_UTF16LE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bt10To16 As System.Windows.Forms.Button
    Friend WithEvents btUTF16LE As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btUnicodeCharacter As System.Windows.Forms.Button
    Friend WithEvents tbUnicodeCode As System.Windows.Forms.TextBox
    Friend WithEvents btUTF16LEGaiji As System.Windows.Forms.Button
    Friend WithEvents btASCIIHankakuKanaGaiji As System.Windows.Forms.Button
    Friend WithEvents tsmSave_ShiftJIS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbMJGaiji As System.Windows.Forms.CheckBox
    Friend WithEvents btUTF16 As System.Windows.Forms.Button
    Friend WithEvents btShiftJIS As System.Windows.Forms.Button
    Friend WithEvents cbShiftJISGaiji As System.Windows.Forms.CheckBox
    Friend WithEvents btMJ999999Judge As System.Windows.Forms.Button
    Friend WithEvents btOnkaInput As System.Windows.Forms.Button
    Friend WithEvents tbOnka As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
