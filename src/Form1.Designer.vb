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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox_RAM = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SAVE = New System.Windows.Forms.CheckBox()
        Me.DUMP_DISP = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_CRC_書込 = New System.Windows.Forms.Label()
        Me.Label_CRC_読込 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button_RAM書込 = New System.Windows.Forms.Button()
        Me.Button_RAM読込 = New System.Windows.Forms.Button()
        Me.ComboBox_RAM_SIZE_TYPE = New System.Windows.Forms.ComboBox()
        Me.GroupBox_ROM = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton_拡張子WSC = New System.Windows.Forms.RadioButton()
        Me.RadioButton_拡張子WS = New System.Windows.Forms.RadioButton()
        Me.ComboBox_ROM_SIZE = New System.Windows.Forms.ComboBox()
        Me.Button_ROM吸い出し = New System.Windows.Forms.Button()
        Me.GroupBox_ROM情報 = New System.Windows.Forms.GroupBox()
        Me.Button_カートリッジ交換 = New System.Windows.Forms.Button()
        Me.WS_TYPE = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WS_RAM_SIZE = New System.Windows.Forms.Label()
        Me.WS_ROM_SIZE = New System.Windows.Forms.Label()
        Me.WS_TITLE = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_ROM情報取得 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.保存設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC32接続_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PIC32切断_Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ROM情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.吸い出しToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ログクリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox_RAM.SuspendLayout()
        Me.GroupBox_ROM.SuspendLayout()
        Me.GroupBox_ROM情報.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_RAM
        '
        Me.GroupBox_RAM.Controls.Add(Me.Label9)
        Me.GroupBox_RAM.Controls.Add(Me.SAVE)
        Me.GroupBox_RAM.Controls.Add(Me.DUMP_DISP)
        Me.GroupBox_RAM.Controls.Add(Me.Label7)
        Me.GroupBox_RAM.Controls.Add(Me.Label_CRC_書込)
        Me.GroupBox_RAM.Controls.Add(Me.Label_CRC_読込)
        Me.GroupBox_RAM.Controls.Add(Me.Label6)
        Me.GroupBox_RAM.Controls.Add(Me.Button_RAM書込)
        Me.GroupBox_RAM.Controls.Add(Me.Button_RAM読込)
        Me.GroupBox_RAM.Controls.Add(Me.ComboBox_RAM_SIZE_TYPE)
        Me.GroupBox_RAM.Enabled = False
        Me.GroupBox_RAM.Location = New System.Drawing.Point(238, 107)
        Me.GroupBox_RAM.Name = "GroupBox_RAM"
        Me.GroupBox_RAM.Size = New System.Drawing.Size(258, 101)
        Me.GroupBox_RAM.TabIndex = 47
        Me.GroupBox_RAM.TabStop = False
        Me.GroupBox_RAM.Text = "RAM読み書き"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "タイプ/サイズ"
        '
        'SAVE
        '
        Me.SAVE.AutoSize = True
        Me.SAVE.Checked = True
        Me.SAVE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SAVE.Location = New System.Drawing.Point(178, 39)
        Me.SAVE.Name = "SAVE"
        Me.SAVE.Size = New System.Drawing.Size(48, 16)
        Me.SAVE.TabIndex = 45
        Me.SAVE.Text = "保存"
        Me.SAVE.UseVisualStyleBackColor = True
        '
        'DUMP_DISP
        '
        Me.DUMP_DISP.AutoSize = True
        Me.DUMP_DISP.Location = New System.Drawing.Point(178, 54)
        Me.DUMP_DISP.Name = "DUMP_DISP"
        Me.DUMP_DISP.Size = New System.Drawing.Size(75, 16)
        Me.DUMP_DISP.TabIndex = 44
        Me.DUMP_DISP.Text = "ダンプ表示"
        Me.DUMP_DISP.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 12)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "CRC32："
        '
        'Label_CRC_書込
        '
        Me.Label_CRC_書込.AutoSize = True
        Me.Label_CRC_書込.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_CRC_書込.Location = New System.Drawing.Point(51, 76)
        Me.Label_CRC_書込.Name = "Label_CRC_書込"
        Me.Label_CRC_書込.Size = New System.Drawing.Size(53, 12)
        Me.Label_CRC_書込.TabIndex = 43
        Me.Label_CRC_書込.Text = "--------"
        '
        'Label_CRC_読込
        '
        Me.Label_CRC_読込.AutoSize = True
        Me.Label_CRC_読込.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_CRC_読込.Location = New System.Drawing.Point(51, 47)
        Me.Label_CRC_読込.Name = "Label_CRC_読込"
        Me.Label_CRC_読込.Size = New System.Drawing.Size(53, 12)
        Me.Label_CRC_読込.TabIndex = 43
        Me.Label_CRC_読込.Text = "--------"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 47)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 12)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "CRC32："
        '
        'Button_RAM書込
        '
        Me.Button_RAM書込.Location = New System.Drawing.Point(110, 71)
        Me.Button_RAM書込.Name = "Button_RAM書込"
        Me.Button_RAM書込.Size = New System.Drawing.Size(62, 23)
        Me.Button_RAM書込.TabIndex = 42
        Me.Button_RAM書込.Text = "書込"
        Me.Button_RAM書込.UseVisualStyleBackColor = True
        '
        'Button_RAM読込
        '
        Me.Button_RAM読込.Location = New System.Drawing.Point(110, 42)
        Me.Button_RAM読込.Name = "Button_RAM読込"
        Me.Button_RAM読込.Size = New System.Drawing.Size(62, 23)
        Me.Button_RAM読込.TabIndex = 41
        Me.Button_RAM読込.Text = "読込"
        Me.Button_RAM読込.UseVisualStyleBackColor = True
        '
        'ComboBox_RAM_SIZE_TYPE
        '
        Me.ComboBox_RAM_SIZE_TYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_RAM_SIZE_TYPE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox_RAM_SIZE_TYPE.FormattingEnabled = True
        Me.ComboBox_RAM_SIZE_TYPE.Location = New System.Drawing.Point(78, 16)
        Me.ComboBox_RAM_SIZE_TYPE.Name = "ComboBox_RAM_SIZE_TYPE"
        Me.ComboBox_RAM_SIZE_TYPE.Size = New System.Drawing.Size(174, 20)
        Me.ComboBox_RAM_SIZE_TYPE.TabIndex = 40
        '
        'GroupBox_ROM
        '
        Me.GroupBox_ROM.Controls.Add(Me.Label8)
        Me.GroupBox_ROM.Controls.Add(Me.Label5)
        Me.GroupBox_ROM.Controls.Add(Me.RadioButton_拡張子WSC)
        Me.GroupBox_ROM.Controls.Add(Me.RadioButton_拡張子WS)
        Me.GroupBox_ROM.Controls.Add(Me.ComboBox_ROM_SIZE)
        Me.GroupBox_ROM.Controls.Add(Me.Button_ROM吸い出し)
        Me.GroupBox_ROM.Enabled = False
        Me.GroupBox_ROM.Location = New System.Drawing.Point(12, 107)
        Me.GroupBox_ROM.Name = "GroupBox_ROM"
        Me.GroupBox_ROM.Size = New System.Drawing.Size(220, 101)
        Me.GroupBox_ROM.TabIndex = 46
        Me.GroupBox_ROM.TabStop = False
        Me.GroupBox_ROM.Text = "ROM吸い出し"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "サイズ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "拡張子"
        '
        'RadioButton_拡張子WSC
        '
        Me.RadioButton_拡張子WSC.AutoSize = True
        Me.RadioButton_拡張子WSC.Location = New System.Drawing.Point(96, 45)
        Me.RadioButton_拡張子WSC.Name = "RadioButton_拡張子WSC"
        Me.RadioButton_拡張子WSC.Size = New System.Drawing.Size(43, 16)
        Me.RadioButton_拡張子WSC.TabIndex = 2
        Me.RadioButton_拡張子WSC.Text = "wsc"
        Me.RadioButton_拡張子WSC.UseVisualStyleBackColor = True
        '
        'RadioButton_拡張子WS
        '
        Me.RadioButton_拡張子WS.AutoSize = True
        Me.RadioButton_拡張子WS.Checked = True
        Me.RadioButton_拡張子WS.Location = New System.Drawing.Point(53, 45)
        Me.RadioButton_拡張子WS.Name = "RadioButton_拡張子WS"
        Me.RadioButton_拡張子WS.Size = New System.Drawing.Size(37, 16)
        Me.RadioButton_拡張子WS.TabIndex = 2
        Me.RadioButton_拡張子WS.TabStop = True
        Me.RadioButton_拡張子WS.Text = "ws"
        Me.RadioButton_拡張子WS.UseVisualStyleBackColor = True
        '
        'ComboBox_ROM_SIZE
        '
        Me.ComboBox_ROM_SIZE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ROM_SIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox_ROM_SIZE.FormattingEnabled = True
        Me.ComboBox_ROM_SIZE.Location = New System.Drawing.Point(46, 16)
        Me.ComboBox_ROM_SIZE.Name = "ComboBox_ROM_SIZE"
        Me.ComboBox_ROM_SIZE.Size = New System.Drawing.Size(164, 20)
        Me.ComboBox_ROM_SIZE.TabIndex = 1
        '
        'Button_ROM吸い出し
        '
        Me.Button_ROM吸い出し.Location = New System.Drawing.Point(110, 71)
        Me.Button_ROM吸い出し.Name = "Button_ROM吸い出し"
        Me.Button_ROM吸い出し.Size = New System.Drawing.Size(100, 23)
        Me.Button_ROM吸い出し.TabIndex = 0
        Me.Button_ROM吸い出し.Text = "ROM吸い出し"
        Me.Button_ROM吸い出し.UseVisualStyleBackColor = True
        '
        'GroupBox_ROM情報
        '
        Me.GroupBox_ROM情報.Controls.Add(Me.Button_カートリッジ交換)
        Me.GroupBox_ROM情報.Controls.Add(Me.WS_TYPE)
        Me.GroupBox_ROM情報.Controls.Add(Me.Label4)
        Me.GroupBox_ROM情報.Controls.Add(Me.WS_RAM_SIZE)
        Me.GroupBox_ROM情報.Controls.Add(Me.WS_ROM_SIZE)
        Me.GroupBox_ROM情報.Controls.Add(Me.WS_TITLE)
        Me.GroupBox_ROM情報.Controls.Add(Me.Label3)
        Me.GroupBox_ROM情報.Controls.Add(Me.Label2)
        Me.GroupBox_ROM情報.Controls.Add(Me.Label1)
        Me.GroupBox_ROM情報.Controls.Add(Me.Button_ROM情報取得)
        Me.GroupBox_ROM情報.Enabled = False
        Me.GroupBox_ROM情報.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox_ROM情報.Name = "GroupBox_ROM情報"
        Me.GroupBox_ROM情報.Size = New System.Drawing.Size(484, 72)
        Me.GroupBox_ROM情報.TabIndex = 45
        Me.GroupBox_ROM情報.TabStop = False
        Me.GroupBox_ROM情報.Text = "ROM情報"
        '
        'Button_カートリッジ交換
        '
        Me.Button_カートリッジ交換.Enabled = False
        Me.Button_カートリッジ交換.Location = New System.Drawing.Point(272, 43)
        Me.Button_カートリッジ交換.Name = "Button_カートリッジ交換"
        Me.Button_カートリッジ交換.Size = New System.Drawing.Size(100, 23)
        Me.Button_カートリッジ交換.TabIndex = 7
        Me.Button_カートリッジ交換.Text = "カートリッジ交換"
        Me.Button_カートリッジ交換.UseVisualStyleBackColor = True
        '
        'WS_TYPE
        '
        Me.WS_TYPE.AutoSize = True
        Me.WS_TYPE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WS_TYPE.Location = New System.Drawing.Point(83, 51)
        Me.WS_TYPE.Name = "WS_TYPE"
        Me.WS_TYPE.Size = New System.Drawing.Size(29, 12)
        Me.WS_TYPE.TabIndex = 6
        Me.WS_TYPE.Text = "----"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "タイプ    ："
        '
        'WS_RAM_SIZE
        '
        Me.WS_RAM_SIZE.AutoSize = True
        Me.WS_RAM_SIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WS_RAM_SIZE.Location = New System.Drawing.Point(83, 39)
        Me.WS_RAM_SIZE.Name = "WS_RAM_SIZE"
        Me.WS_RAM_SIZE.Size = New System.Drawing.Size(29, 12)
        Me.WS_RAM_SIZE.TabIndex = 4
        Me.WS_RAM_SIZE.Text = "----"
        '
        'WS_ROM_SIZE
        '
        Me.WS_ROM_SIZE.AutoSize = True
        Me.WS_ROM_SIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WS_ROM_SIZE.Location = New System.Drawing.Point(83, 27)
        Me.WS_ROM_SIZE.Name = "WS_ROM_SIZE"
        Me.WS_ROM_SIZE.Size = New System.Drawing.Size(29, 12)
        Me.WS_ROM_SIZE.TabIndex = 4
        Me.WS_ROM_SIZE.Text = "----"
        '
        'WS_TITLE
        '
        Me.WS_TITLE.AutoSize = True
        Me.WS_TITLE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.WS_TITLE.Location = New System.Drawing.Point(83, 15)
        Me.WS_TITLE.Name = "WS_TITLE"
        Me.WS_TITLE.Size = New System.Drawing.Size(29, 12)
        Me.WS_TITLE.TabIndex = 4
        Me.WS_TITLE.Text = "----"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "RAMサイズ ："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ROMサイズ ："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "タイトル  ："
        '
        'Button_ROM情報取得
        '
        Me.Button_ROM情報取得.Location = New System.Drawing.Point(378, 43)
        Me.Button_ROM情報取得.Name = "Button_ROM情報取得"
        Me.Button_ROM情報取得.Size = New System.Drawing.Size(100, 23)
        Me.Button_ROM情報取得.TabIndex = 2
        Me.Button_ROM情報取得.Text = "ROM情報取得"
        Me.Button_ROM情報取得.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存設定ToolStripMenuItem, Me.PIC32接続_Menu, Me.PIC32切断_Menu, Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(506, 24)
        Me.MenuStrip1.TabIndex = 44
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '保存設定ToolStripMenuItem
        '
        Me.保存設定ToolStripMenuItem.Name = "保存設定ToolStripMenuItem"
        Me.保存設定ToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.保存設定ToolStripMenuItem.Text = "設定"
        '
        'PIC32接続_Menu
        '
        Me.PIC32接続_Menu.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC32接続_Menu.Name = "PIC32接続_Menu"
        Me.PIC32接続_Menu.Size = New System.Drawing.Size(108, 20)
        Me.PIC32接続_Menu.Text = "カメレオンUSB接続"
        '
        'PIC32切断_Menu
        '
        Me.PIC32切断_Menu.Enabled = False
        Me.PIC32切断_Menu.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC32切断_Menu.Name = "PIC32切断_Menu"
        Me.PIC32切断_Menu.Size = New System.Drawing.Size(108, 20)
        Me.PIC32切断_Menu.Text = "カメレオンUSB切断"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ROM情報ToolStripMenuItem, Me.吸い出しToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ファイルToolStripMenuItem.Text = "デバッグ"
        Me.ファイルToolStripMenuItem.Visible = False
        '
        'ROM情報ToolStripMenuItem
        '
        Me.ROM情報ToolStripMenuItem.Enabled = False
        Me.ROM情報ToolStripMenuItem.Name = "ROM情報ToolStripMenuItem"
        Me.ROM情報ToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ROM情報ToolStripMenuItem.Text = "ROM情報"
        '
        '吸い出しToolStripMenuItem
        '
        Me.吸い出しToolStripMenuItem.Enabled = False
        Me.吸い出しToolStripMenuItem.Name = "吸い出しToolStripMenuItem"
        Me.吸い出しToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.吸い出しToolStripMenuItem.Text = "吸い出し"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 392)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(484, 12)
        Me.ProgressBar1.TabIndex = 43
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.Location = New System.Drawing.Point(12, 214)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(485, 172)
        Me.ListView1.TabIndex = 42
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ログ (クリア：右クリック)"
        Me.ColumnHeader1.Width = 460
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ログクリアToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(119, 26)
        '
        'ログクリアToolStripMenuItem
        '
        Me.ログクリアToolStripMenuItem.Name = "ログクリアToolStripMenuItem"
        Me.ログクリアToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ログクリアToolStripMenuItem.Text = "ログクリア"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 411)
        Me.Controls.Add(Me.GroupBox_RAM)
        Me.Controls.Add(Me.GroupBox_ROM)
        Me.Controls.Add(Me.GroupBox_ROM情報)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ListView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(522, 1000)
        Me.MinimumSize = New System.Drawing.Size(522, 350)
        Me.Name = "Form1"
        Me.Text = "WS吸い出し2 for カメレオンUSB V0.91"
        Me.GroupBox_RAM.ResumeLayout(False)
        Me.GroupBox_RAM.PerformLayout()
        Me.GroupBox_ROM.ResumeLayout(False)
        Me.GroupBox_ROM.PerformLayout()
        Me.GroupBox_ROM情報.ResumeLayout(False)
        Me.GroupBox_ROM情報.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox_RAM As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DUMP_DISP As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label_CRC_書込 As System.Windows.Forms.Label
    Friend WithEvents Label_CRC_読込 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_RAM書込 As System.Windows.Forms.Button
    Friend WithEvents Button_RAM読込 As System.Windows.Forms.Button
    Friend WithEvents ComboBox_RAM_SIZE_TYPE As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_ROM As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_拡張子WSC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_拡張子WS As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox_ROM_SIZE As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ROM吸い出し As System.Windows.Forms.Button
    Friend WithEvents GroupBox_ROM情報 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_カートリッジ交換 As System.Windows.Forms.Button
    Friend WithEvents WS_TYPE As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WS_RAM_SIZE As System.Windows.Forms.Label
    Friend WithEvents WS_ROM_SIZE As System.Windows.Forms.Label
    Friend WithEvents WS_TITLE As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_ROM情報取得 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 保存設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC32接続_Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIC32切断_Menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ROM情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 吸い出しToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SAVE As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ログクリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
