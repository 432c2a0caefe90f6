<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinCT_For_Wireless
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinCT_For_Wireless))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveConfigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EndXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcelEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcelOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Command_Data = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ALL_CheckBox = New System.Windows.Forms.CheckBox
        Me.Test_Btn = New System.Windows.Forms.Button
        Me.Connect_Btn = New System.Windows.Forms.Button
        Me.Command_Btn = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Connection_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Check_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PropertyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.FileName = New System.Windows.Forms.Label
        Me.Tx_IntervalTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NowTime_Label = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Command_Data.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(196, 77)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileFToolStripMenuItem, Me.SettingSToolStripMenuItem, Me.ConfigGToolStripMenuItem, Me.CopyCToolStripMenuItem, Me.ExcelEToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileFToolStripMenuItem
        '
        Me.FileFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.SaveDataToolStripMenuItem, Me.SaveConfigToolStripMenuItem, Me.EndXToolStripMenuItem})
        Me.FileFToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileFToolStripMenuItem.Name = "FileFToolStripMenuItem"
        Me.FileFToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileFToolStripMenuItem.ShowShortcutKeys = False
        Me.FileFToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.FileFToolStripMenuItem.Text = "File(&F)"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.ShowShortcutKeys = False
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewToolStripMenuItem.Text = "New(N)"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.ShowShortcutKeys = False
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenToolStripMenuItem.Text = "Open(O)"
        '
        'SaveDataToolStripMenuItem
        '
        Me.SaveDataToolStripMenuItem.Name = "SaveDataToolStripMenuItem"
        Me.SaveDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveDataToolStripMenuItem.ShowShortcutKeys = False
        Me.SaveDataToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveDataToolStripMenuItem.Text = "Save Data(S)"
        '
        'SaveConfigToolStripMenuItem
        '
        Me.SaveConfigToolStripMenuItem.Name = "SaveConfigToolStripMenuItem"
        Me.SaveConfigToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.SaveConfigToolStripMenuItem.ShowShortcutKeys = False
        Me.SaveConfigToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveConfigToolStripMenuItem.Text = "Save Config(C)"
        '
        'EndXToolStripMenuItem
        '
        Me.EndXToolStripMenuItem.Name = "EndXToolStripMenuItem"
        Me.EndXToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.EndXToolStripMenuItem.ShowShortcutKeys = False
        Me.EndXToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EndXToolStripMenuItem.Text = "End(X)"
        '
        'SettingSToolStripMenuItem
        '
        Me.SettingSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingOpenToolStripMenuItem})
        Me.SettingSToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingSToolStripMenuItem.Name = "SettingSToolStripMenuItem"
        Me.SettingSToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SettingSToolStripMenuItem.ShowShortcutKeys = False
        Me.SettingSToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.SettingSToolStripMenuItem.Text = "Setting(&S)"
        '
        'SettingOpenToolStripMenuItem
        '
        Me.SettingOpenToolStripMenuItem.Name = "SettingOpenToolStripMenuItem"
        Me.SettingOpenToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.SettingOpenToolStripMenuItem.Text = "Open"
        '
        'ConfigGToolStripMenuItem
        '
        Me.ConfigGToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigOpenToolStripMenuItem})
        Me.ConfigGToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigGToolStripMenuItem.Name = "ConfigGToolStripMenuItem"
        Me.ConfigGToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.ConfigGToolStripMenuItem.ShowShortcutKeys = False
        Me.ConfigGToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.ConfigGToolStripMenuItem.Text = "Config(&G)"
        '
        'ConfigOpenToolStripMenuItem
        '
        Me.ConfigOpenToolStripMenuItem.Name = "ConfigOpenToolStripMenuItem"
        Me.ConfigOpenToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.ConfigOpenToolStripMenuItem.Text = "Open"
        '
        'CopyCToolStripMenuItem
        '
        Me.CopyCToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllAreaToolStripMenuItem, Me.SelectAreaToolStripMenuItem})
        Me.CopyCToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyCToolStripMenuItem.Name = "CopyCToolStripMenuItem"
        Me.CopyCToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyCToolStripMenuItem.ShowShortcutKeys = False
        Me.CopyCToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.CopyCToolStripMenuItem.Text = "Copy(&C)"
        '
        'AllAreaToolStripMenuItem
        '
        Me.AllAreaToolStripMenuItem.Name = "AllAreaToolStripMenuItem"
        Me.AllAreaToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AllAreaToolStripMenuItem.Text = "All Area"
        '
        'SelectAreaToolStripMenuItem
        '
        Me.SelectAreaToolStripMenuItem.Name = "SelectAreaToolStripMenuItem"
        Me.SelectAreaToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SelectAreaToolStripMenuItem.Text = "Select Area"
        '
        'ExcelEToolStripMenuItem
        '
        Me.ExcelEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcelOpenToolStripMenuItem})
        Me.ExcelEToolStripMenuItem.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExcelEToolStripMenuItem.Name = "ExcelEToolStripMenuItem"
        Me.ExcelEToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExcelEToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.ExcelEToolStripMenuItem.Text = "Excel(&E)"
        '
        'ExcelOpenToolStripMenuItem
        '
        Me.ExcelOpenToolStripMenuItem.Name = "ExcelOpenToolStripMenuItem"
        Me.ExcelOpenToolStripMenuItem.Size = New System.Drawing.Size(108, 22)
        Me.ExcelOpenToolStripMenuItem.Text = "Open"
        '
        'Command_Data
        '
        Me.Command_Data.Controls.Add(Me.ComboBox1)
        Me.Command_Data.Controls.Add(Me.ALL_CheckBox)
        Me.Command_Data.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command_Data.ForeColor = System.Drawing.Color.Black
        Me.Command_Data.Location = New System.Drawing.Point(13, 110)
        Me.Command_Data.Name = "Command_Data"
        Me.Command_Data.Size = New System.Drawing.Size(206, 50)
        Me.Command_Data.TabIndex = 2
        Me.Command_Data.TabStop = False
        Me.Command_Data.Text = "Command Data"
        '
        'ComboBox1
        '
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(75, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(119, 24)
        Me.ComboBox1.TabIndex = 1
        '
        'ALL_CheckBox
        '
        Me.ALL_CheckBox.AutoSize = True
        Me.ALL_CheckBox.Location = New System.Drawing.Point(13, 22)
        Me.ALL_CheckBox.Name = "ALL_CheckBox"
        Me.ALL_CheckBox.Size = New System.Drawing.Size(51, 20)
        Me.ALL_CheckBox.TabIndex = 0
        Me.ALL_CheckBox.Text = "All"
        Me.ALL_CheckBox.UseVisualStyleBackColor = True
        '
        'Test_Btn
        '
        Me.Test_Btn.Enabled = False
        Me.Test_Btn.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Test_Btn.Location = New System.Drawing.Point(12, 166)
        Me.Test_Btn.Name = "Test_Btn"
        Me.Test_Btn.Size = New System.Drawing.Size(65, 31)
        Me.Test_Btn.TabIndex = 7
        Me.Test_Btn.Text = "Test"
        Me.Test_Btn.UseVisualStyleBackColor = True
        '
        'Connect_Btn
        '
        Me.Connect_Btn.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Connect_Btn.Location = New System.Drawing.Point(83, 166)
        Me.Connect_Btn.Name = "Connect_Btn"
        Me.Connect_Btn.Size = New System.Drawing.Size(65, 31)
        Me.Connect_Btn.TabIndex = 8
        Me.Connect_Btn.Text = "Connect"
        Me.Connect_Btn.UseVisualStyleBackColor = True
        '
        'Command_Btn
        '
        Me.Command_Btn.Enabled = False
        Me.Command_Btn.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command_Btn.Location = New System.Drawing.Point(154, 166)
        Me.Command_Btn.Name = "Command_Btn"
        Me.Command_Btn.Size = New System.Drawing.Size(65, 31)
        Me.Command_Btn.TabIndex = 9
        Me.Command_Btn.Text = "Command"
        Me.Command_Btn.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Connection_Check, Me.Check_Name})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Location = New System.Drawing.Point(13, 217)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 26
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(206, 340)
        Me.DataGridView1.TabIndex = 10
        '
        'Connection_Check
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.NullValue = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.Connection_Check.DefaultCellStyle = DataGridViewCellStyle1
        Me.Connection_Check.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Connection_Check.HeaderText = "Connection_Check"
        Me.Connection_Check.Name = "Connection_Check"
        Me.Connection_Check.Width = 25
        '
        'Check_Name
        '
        Me.Check_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Check_Name.DefaultCellStyle = DataGridViewCellStyle2
        Me.Check_Name.HeaderText = "Check_Name"
        Me.Check_Name.Name = "Check_Name"
        Me.Check_Name.ReadOnly = True
        Me.Check_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PropertyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(114, 26)
        '
        'PropertyToolStripMenuItem
        '
        Me.PropertyToolStripMenuItem.Name = "PropertyToolStripMenuItem"
        Me.PropertyToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.PropertyToolStripMenuItem.Text = "Property"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.Location = New System.Drawing.Point(225, 69)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.RowTemplate.Height = 28
        Me.DataGridView2.Size = New System.Drawing.Size(555, 488)
        Me.DataGridView2.TabIndex = 12
        '
        'FileName
        '
        Me.FileName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FileName.AutoSize = True
        Me.FileName.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FileName.Location = New System.Drawing.Point(463, 31)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(75, 19)
        Me.FileName.TabIndex = 13
        Me.FileName.Text = "New.csv"
        '
        'Tx_IntervalTimer
        '
        Me.Tx_IntervalTimer.Interval = 1000
        '
        'NowTime_Label
        '
        Me.NowTime_Label.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NowTime_Label.AutoSize = True
        Me.NowTime_Label.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NowTime_Label.Location = New System.Drawing.Point(425, 50)
        Me.NowTime_Label.Name = "NowTime_Label"
        Me.NowTime_Label.Size = New System.Drawing.Size(160, 16)
        Me.NowTime_Label.TabIndex = 18
        Me.NowTime_Label.Text = "2002/03/20 12:00:00"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 15)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Connect Name"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 559)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(767, 14)
        Me.ProgressBar1.TabIndex = 22
        Me.ProgressBar1.Visible = False
        '
        'WinCT_For_Wireless
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 574)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NowTime_Label)
        Me.Controls.Add(Me.FileName)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Command_Btn)
        Me.Controls.Add(Me.Connect_Btn)
        Me.Controls.Add(Me.Test_Btn)
        Me.Controls.Add(Me.Command_Data)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "WinCT_For_Wireless"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinCT for Wireless Ver.1.04"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Command_Data.ResumeLayout(False)
        Me.Command_Data.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveConfigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Command_Data As System.Windows.Forms.GroupBox
    Friend WithEvents ALL_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Test_Btn As System.Windows.Forms.Button
    Friend WithEvents Connect_Btn As System.Windows.Forms.Button
    Friend WithEvents Command_Btn As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents FileName As System.Windows.Forms.Label
    Friend WithEvents SettingOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tx_IntervalTimer As System.Windows.Forms.Timer
    Friend WithEvents AllAreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NowTime_Label As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Connection_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Check_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PropertyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
