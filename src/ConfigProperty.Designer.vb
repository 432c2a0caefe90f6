<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfigProperty
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドして、コンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigProperty))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Connection_Name_Txt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WireLess_Network_Group = New System.Windows.Forms.GroupBox()
        Me.RSSI_Label = New System.Windows.Forms.Label()
        Me.Short_Adress_Label = New System.Windows.Forms.Label()
        Me.Mac_Adress_Label = New System.Windows.Forms.Label()
        Me.Frequency_Label = New System.Windows.Forms.Label()
        Me.PAN_ID_Label = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Separator_Group = New System.Windows.Forms.GroupBox()
        Me.Set2_Txt = New System.Windows.Forms.TextBox()
        Me.Set1_Txt = New System.Windows.Forms.TextBox()
        Me.Set2_Check = New System.Windows.Forms.CheckBox()
        Me.Set1_Check = New System.Windows.Forms.CheckBox()
        Me.Tab_Check = New System.Windows.Forms.CheckBox()
        Me.Space_Check = New System.Windows.Forms.CheckBox()
        Me.Comma_Check = New System.Windows.Forms.CheckBox()
        Me.Unit_Check = New System.Windows.Forms.CheckBox()
        Me.Decimal_Point_Group = New System.Windows.Forms.GroupBox()
        Me.Comma_Radio = New System.Windows.Forms.RadioButton()
        Me.Period_Radio = New System.Windows.Forms.RadioButton()
        Me.Data_Format_Group = New System.Windows.Forms.GroupBox()
        Me.Time_Check = New System.Windows.Forms.CheckBox()
        Me.Date_Check = New System.Windows.Forms.CheckBox()
        Me.Interval_Group = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Interval_Txt = New System.Windows.Forms.TextBox()
        Me.Interval_Radio = New System.Windows.Forms.RadioButton()
        Me.Send_Data_Group = New System.Windows.Forms.GroupBox()
        Me.Command_Txt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OK_Btn = New System.Windows.Forms.Button()
        Me.Canncel_Btn = New System.Windows.Forms.Button()
        Me.Test_Btn = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.WireLess_Network_Group.SuspendLayout()
        Me.Separator_Group.SuspendLayout()
        Me.Decimal_Point_Group.SuspendLayout()
        Me.Data_Format_Group.SuspendLayout()
        Me.Interval_Group.SuspendLayout()
        Me.Send_Data_Group.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Connection_Name_Txt
        '
        Me.Connection_Name_Txt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Connection_Name_Txt.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Connection_Name_Txt.Location = New System.Drawing.Point(21, 44)
        Me.Connection_Name_Txt.Name = "Connection_Name_Txt"
        Me.Connection_Name_Txt.Size = New System.Drawing.Size(175, 22)
        Me.Connection_Name_Txt.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Connection Name"
        '
        'WireLess_Network_Group
        '
        Me.WireLess_Network_Group.Controls.Add(Me.RSSI_Label)
        Me.WireLess_Network_Group.Controls.Add(Me.Short_Adress_Label)
        Me.WireLess_Network_Group.Controls.Add(Me.Mac_Adress_Label)
        Me.WireLess_Network_Group.Controls.Add(Me.Frequency_Label)
        Me.WireLess_Network_Group.Controls.Add(Me.PAN_ID_Label)
        Me.WireLess_Network_Group.Controls.Add(Me.Label6)
        Me.WireLess_Network_Group.Controls.Add(Me.Label5)
        Me.WireLess_Network_Group.Controls.Add(Me.Label4)
        Me.WireLess_Network_Group.Controls.Add(Me.Label3)
        Me.WireLess_Network_Group.Controls.Add(Me.Label2)
        Me.WireLess_Network_Group.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WireLess_Network_Group.Location = New System.Drawing.Point(17, 88)
        Me.WireLess_Network_Group.Name = "WireLess_Network_Group"
        Me.WireLess_Network_Group.Size = New System.Drawing.Size(179, 206)
        Me.WireLess_Network_Group.TabIndex = 2
        Me.WireLess_Network_Group.TabStop = False
        Me.WireLess_Network_Group.Text = "Wireless Network"
        '
        'RSSI_Label
        '
        Me.RSSI_Label.AutoSize = True
        Me.RSSI_Label.BackColor = System.Drawing.SystemColors.Control
        Me.RSSI_Label.ForeColor = System.Drawing.Color.Blue
        Me.RSSI_Label.Location = New System.Drawing.Point(12, 179)
        Me.RSSI_Label.Name = "RSSI_Label"
        Me.RSSI_Label.Size = New System.Drawing.Size(64, 16)
        Me.RSSI_Label.TabIndex = 9
        Me.RSSI_Label.Text = "Label10"
        '
        'Short_Adress_Label
        '
        Me.Short_Adress_Label.AutoSize = True
        Me.Short_Adress_Label.BackColor = System.Drawing.SystemColors.Control
        Me.Short_Adress_Label.ForeColor = System.Drawing.Color.Blue
        Me.Short_Adress_Label.Location = New System.Drawing.Point(12, 136)
        Me.Short_Adress_Label.Name = "Short_Adress_Label"
        Me.Short_Adress_Label.Size = New System.Drawing.Size(64, 16)
        Me.Short_Adress_Label.TabIndex = 8
        Me.Short_Adress_Label.Text = "Label10"
        '
        'Mac_Adress_Label
        '
        Me.Mac_Adress_Label.AutoSize = True
        Me.Mac_Adress_Label.BackColor = System.Drawing.SystemColors.Control
        Me.Mac_Adress_Label.ForeColor = System.Drawing.Color.Blue
        Me.Mac_Adress_Label.Location = New System.Drawing.Point(11, 91)
        Me.Mac_Adress_Label.Name = "Mac_Adress_Label"
        Me.Mac_Adress_Label.Size = New System.Drawing.Size(64, 16)
        Me.Mac_Adress_Label.TabIndex = 7
        Me.Mac_Adress_Label.Text = "Label10"
        '
        'Frequency_Label
        '
        Me.Frequency_Label.AutoSize = True
        Me.Frequency_Label.BackColor = System.Drawing.SystemColors.Control
        Me.Frequency_Label.ForeColor = System.Drawing.Color.Blue
        Me.Frequency_Label.Location = New System.Drawing.Point(83, 46)
        Me.Frequency_Label.Name = "Frequency_Label"
        Me.Frequency_Label.Size = New System.Drawing.Size(64, 16)
        Me.Frequency_Label.TabIndex = 6
        Me.Frequency_Label.Text = "Label10"
        '
        'PAN_ID_Label
        '
        Me.PAN_ID_Label.AutoSize = True
        Me.PAN_ID_Label.BackColor = System.Drawing.SystemColors.Control
        Me.PAN_ID_Label.ForeColor = System.Drawing.Color.Blue
        Me.PAN_ID_Label.Location = New System.Drawing.Point(11, 46)
        Me.PAN_ID_Label.Name = "PAN_ID_Label"
        Me.PAN_ID_Label.Size = New System.Drawing.Size(64, 16)
        Me.PAN_ID_Label.TabIndex = 5
        Me.PAN_ID_Label.Text = "Label10"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Field Strength"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Short Address"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "MAC Address"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(83, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Frequency"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "PAN ID"
        '
        'Separator_Group
        '
        Me.Separator_Group.Controls.Add(Me.Set2_Txt)
        Me.Separator_Group.Controls.Add(Me.Set1_Txt)
        Me.Separator_Group.Controls.Add(Me.Set2_Check)
        Me.Separator_Group.Controls.Add(Me.Set1_Check)
        Me.Separator_Group.Controls.Add(Me.Tab_Check)
        Me.Separator_Group.Controls.Add(Me.Space_Check)
        Me.Separator_Group.Controls.Add(Me.Comma_Check)
        Me.Separator_Group.Controls.Add(Me.Unit_Check)
        Me.Separator_Group.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Separator_Group.Location = New System.Drawing.Point(224, 88)
        Me.Separator_Group.Name = "Separator_Group"
        Me.Separator_Group.Size = New System.Drawing.Size(122, 206)
        Me.Separator_Group.TabIndex = 3
        Me.Separator_Group.TabStop = False
        Me.Separator_Group.Text = "Separator"
        '
        'Set2_Txt
        '
        Me.Set2_Txt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Set2_Txt.Location = New System.Drawing.Point(80, 176)
        Me.Set2_Txt.MaxLength = 1
        Me.Set2_Txt.Name = "Set2_Txt"
        Me.Set2_Txt.Size = New System.Drawing.Size(30, 22)
        Me.Set2_Txt.TabIndex = 12
        '
        'Set1_Txt
        '
        Me.Set1_Txt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Set1_Txt.Location = New System.Drawing.Point(80, 143)
        Me.Set1_Txt.MaxLength = 1
        Me.Set1_Txt.Name = "Set1_Txt"
        Me.Set1_Txt.Size = New System.Drawing.Size(30, 22)
        Me.Set1_Txt.TabIndex = 11
        '
        'Set2_Check
        '
        Me.Set2_Check.AutoSize = True
        Me.Set2_Check.Location = New System.Drawing.Point(15, 176)
        Me.Set2_Check.Name = "Set2_Check"
        Me.Set2_Check.Size = New System.Drawing.Size(59, 20)
        Me.Set2_Check.TabIndex = 10
        Me.Set2_Check.Text = "Set2"
        Me.Set2_Check.UseVisualStyleBackColor = True
        '
        'Set1_Check
        '
        Me.Set1_Check.AutoSize = True
        Me.Set1_Check.Location = New System.Drawing.Point(15, 145)
        Me.Set1_Check.Name = "Set1_Check"
        Me.Set1_Check.Size = New System.Drawing.Size(59, 20)
        Me.Set1_Check.TabIndex = 9
        Me.Set1_Check.Text = "Set1"
        Me.Set1_Check.UseVisualStyleBackColor = True
        '
        'Tab_Check
        '
        Me.Tab_Check.AutoSize = True
        Me.Tab_Check.Location = New System.Drawing.Point(15, 114)
        Me.Tab_Check.Name = "Tab_Check"
        Me.Tab_Check.Size = New System.Drawing.Size(51, 20)
        Me.Tab_Check.TabIndex = 8
        Me.Tab_Check.Text = "Tab"
        Me.Tab_Check.UseVisualStyleBackColor = True
        '
        'Space_Check
        '
        Me.Space_Check.AutoSize = True
        Me.Space_Check.Location = New System.Drawing.Point(15, 83)
        Me.Space_Check.Name = "Space_Check"
        Me.Space_Check.Size = New System.Drawing.Size(67, 20)
        Me.Space_Check.TabIndex = 7
        Me.Space_Check.Text = "Space"
        Me.Space_Check.UseVisualStyleBackColor = True
        '
        'Comma_Check
        '
        Me.Comma_Check.AutoSize = True
        Me.Comma_Check.Location = New System.Drawing.Point(15, 52)
        Me.Comma_Check.Name = "Comma_Check"
        Me.Comma_Check.Size = New System.Drawing.Size(67, 20)
        Me.Comma_Check.TabIndex = 6
        Me.Comma_Check.Text = "Comma"
        Me.Comma_Check.UseVisualStyleBackColor = True
        '
        'Unit_Check
        '
        Me.Unit_Check.AutoSize = True
        Me.Unit_Check.Location = New System.Drawing.Point(15, 21)
        Me.Unit_Check.Name = "Unit_Check"
        Me.Unit_Check.Size = New System.Drawing.Size(59, 20)
        Me.Unit_Check.TabIndex = 5
        Me.Unit_Check.Text = "Unit"
        Me.Unit_Check.UseVisualStyleBackColor = True
        '
        'Decimal_Point_Group
        '
        Me.Decimal_Point_Group.Controls.Add(Me.Comma_Radio)
        Me.Decimal_Point_Group.Controls.Add(Me.Period_Radio)
        Me.Decimal_Point_Group.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Decimal_Point_Group.Location = New System.Drawing.Point(364, 88)
        Me.Decimal_Point_Group.Name = "Decimal_Point_Group"
        Me.Decimal_Point_Group.Size = New System.Drawing.Size(136, 49)
        Me.Decimal_Point_Group.TabIndex = 4
        Me.Decimal_Point_Group.TabStop = False
        Me.Decimal_Point_Group.Text = "Decimal Point"
        '
        'Comma_Radio
        '
        Me.Comma_Radio.AutoSize = True
        Me.Comma_Radio.Location = New System.Drawing.Point(80, 21)
        Me.Comma_Radio.Name = "Comma_Radio"
        Me.Comma_Radio.Size = New System.Drawing.Size(36, 20)
        Me.Comma_Radio.TabIndex = 1
        Me.Comma_Radio.TabStop = True
        Me.Comma_Radio.Text = "，"
        Me.Comma_Radio.UseVisualStyleBackColor = True
        '
        'Period_Radio
        '
        Me.Period_Radio.AutoSize = True
        Me.Period_Radio.Location = New System.Drawing.Point(23, 21)
        Me.Period_Radio.Name = "Period_Radio"
        Me.Period_Radio.Size = New System.Drawing.Size(36, 20)
        Me.Period_Radio.TabIndex = 0
        Me.Period_Radio.TabStop = True
        Me.Period_Radio.Text = "．"
        Me.Period_Radio.UseVisualStyleBackColor = True
        '
        'Data_Format_Group
        '
        Me.Data_Format_Group.Controls.Add(Me.Time_Check)
        Me.Data_Format_Group.Controls.Add(Me.Date_Check)
        Me.Data_Format_Group.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Data_Format_Group.Location = New System.Drawing.Point(364, 149)
        Me.Data_Format_Group.Name = "Data_Format_Group"
        Me.Data_Format_Group.Size = New System.Drawing.Size(136, 70)
        Me.Data_Format_Group.TabIndex = 5
        Me.Data_Format_Group.TabStop = False
        Me.Data_Format_Group.Text = "Data Format"
        '
        'Time_Check
        '
        Me.Time_Check.AutoSize = True
        Me.Time_Check.Location = New System.Drawing.Point(21, 45)
        Me.Time_Check.Name = "Time_Check"
        Me.Time_Check.Size = New System.Drawing.Size(59, 20)
        Me.Time_Check.TabIndex = 7
        Me.Time_Check.Text = "Time"
        Me.Time_Check.UseVisualStyleBackColor = True
        '
        'Date_Check
        '
        Me.Date_Check.AutoSize = True
        Me.Date_Check.Location = New System.Drawing.Point(21, 20)
        Me.Date_Check.Name = "Date_Check"
        Me.Date_Check.Size = New System.Drawing.Size(59, 20)
        Me.Date_Check.TabIndex = 6
        Me.Date_Check.Text = "Date"
        Me.Date_Check.UseVisualStyleBackColor = True
        '
        'Interval_Group
        '
        Me.Interval_Group.Controls.Add(Me.Label7)
        Me.Interval_Group.Controls.Add(Me.Interval_Txt)
        Me.Interval_Group.Controls.Add(Me.Interval_Radio)
        Me.Interval_Group.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Interval_Group.Location = New System.Drawing.Point(364, 231)
        Me.Interval_Group.Name = "Interval_Group"
        Me.Interval_Group.Size = New System.Drawing.Size(136, 63)
        Me.Interval_Group.TabIndex = 6
        Me.Interval_Group.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(72, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "sec"
        '
        'Interval_Txt
        '
        Me.Interval_Txt.Location = New System.Drawing.Point(25, 29)
        Me.Interval_Txt.MaxLength = 2
        Me.Interval_Txt.Name = "Interval_Txt"
        Me.Interval_Txt.Size = New System.Drawing.Size(44, 22)
        Me.Interval_Txt.TabIndex = 9
        '
        'Interval_Radio
        '
        Me.Interval_Radio.AutoCheck = False
        Me.Interval_Radio.AutoSize = True
        Me.Interval_Radio.Location = New System.Drawing.Point(13, 0)
        Me.Interval_Radio.Name = "Interval_Radio"
        Me.Interval_Radio.Size = New System.Drawing.Size(90, 20)
        Me.Interval_Radio.TabIndex = 8
        Me.Interval_Radio.TabStop = True
        Me.Interval_Radio.Text = "Interval"
        Me.Interval_Radio.UseVisualStyleBackColor = True
        '
        'Send_Data_Group
        '
        Me.Send_Data_Group.Controls.Add(Me.Command_Txt)
        Me.Send_Data_Group.Controls.Add(Me.Label8)
        Me.Send_Data_Group.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Send_Data_Group.Location = New System.Drawing.Point(224, 21)
        Me.Send_Data_Group.Name = "Send_Data_Group"
        Me.Send_Data_Group.Size = New System.Drawing.Size(276, 51)
        Me.Send_Data_Group.TabIndex = 7
        Me.Send_Data_Group.TabStop = False
        Me.Send_Data_Group.Text = "Send Data"
        '
        'Command_Txt
        '
        Me.Command_Txt.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Command_Txt.Location = New System.Drawing.Point(140, 20)
        Me.Command_Txt.Name = "Command_Txt"
        Me.Command_Txt.Size = New System.Drawing.Size(100, 22)
        Me.Command_Txt.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Command"
        '
        'OK_Btn
        '
        Me.OK_Btn.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Btn.Location = New System.Drawing.Point(12, 305)
        Me.OK_Btn.Name = "OK_Btn"
        Me.OK_Btn.Size = New System.Drawing.Size(73, 25)
        Me.OK_Btn.TabIndex = 8
        Me.OK_Btn.Text = "OK"
        Me.OK_Btn.UseVisualStyleBackColor = True
        '
        'Canncel_Btn
        '
        Me.Canncel_Btn.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Canncel_Btn.Location = New System.Drawing.Point(88, 305)
        Me.Canncel_Btn.Name = "Canncel_Btn"
        Me.Canncel_Btn.Size = New System.Drawing.Size(73, 25)
        Me.Canncel_Btn.TabIndex = 9
        Me.Canncel_Btn.Text = "Cancel"
        Me.Canncel_Btn.UseVisualStyleBackColor = True
        '
        'Test_Btn
        '
        Me.Test_Btn.Enabled = False
        Me.Test_Btn.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Test_Btn.Location = New System.Drawing.Point(164, 305)
        Me.Test_Btn.Name = "Test_Btn"
        Me.Test_Btn.Size = New System.Drawing.Size(73, 25)
        Me.Test_Btn.TabIndex = 10
        Me.Test_Btn.Text = "Test"
        Me.Test_Btn.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(12, 336)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 15
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 28
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(493, 69)
        Me.DataGridView1.TabIndex = 11
        '
        'ConfigProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 417)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Test_Btn)
        Me.Controls.Add(Me.Canncel_Btn)
        Me.Controls.Add(Me.OK_Btn)
        Me.Controls.Add(Me.Send_Data_Group)
        Me.Controls.Add(Me.Interval_Group)
        Me.Controls.Add(Me.Data_Format_Group)
        Me.Controls.Add(Me.Decimal_Point_Group)
        Me.Controls.Add(Me.Separator_Group)
        Me.Controls.Add(Me.WireLess_Network_Group)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Connection_Name_Txt)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ConfigProperty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Property"
        Me.WireLess_Network_Group.ResumeLayout(False)
        Me.WireLess_Network_Group.PerformLayout()
        Me.Separator_Group.ResumeLayout(False)
        Me.Separator_Group.PerformLayout()
        Me.Decimal_Point_Group.ResumeLayout(False)
        Me.Decimal_Point_Group.PerformLayout()
        Me.Data_Format_Group.ResumeLayout(False)
        Me.Data_Format_Group.PerformLayout()
        Me.Interval_Group.ResumeLayout(False)
        Me.Interval_Group.PerformLayout()
        Me.Send_Data_Group.ResumeLayout(False)
        Me.Send_Data_Group.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Connection_Name_Txt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WireLess_Network_Group As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Separator_Group As System.Windows.Forms.GroupBox
    Friend WithEvents Space_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Comma_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Unit_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Set2_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Set1_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Tab_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Decimal_Point_Group As System.Windows.Forms.GroupBox
    Friend WithEvents Comma_Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Period_Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Data_Format_Group As System.Windows.Forms.GroupBox
    Friend WithEvents Time_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Date_Check As System.Windows.Forms.CheckBox
    Friend WithEvents Interval_Group As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Interval_Txt As System.Windows.Forms.TextBox
    Friend WithEvents Interval_Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Send_Data_Group As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Command_Txt As System.Windows.Forms.TextBox
    Friend WithEvents OK_Btn As System.Windows.Forms.Button
    Friend WithEvents Canncel_Btn As System.Windows.Forms.Button
    Friend WithEvents Test_Btn As System.Windows.Forms.Button
    Friend WithEvents Set2_Txt As System.Windows.Forms.TextBox
    Friend WithEvents Set1_Txt As System.Windows.Forms.TextBox
    Friend WithEvents RSSI_Label As System.Windows.Forms.Label
    Friend WithEvents Short_Adress_Label As System.Windows.Forms.Label
    Friend WithEvents Mac_Adress_Label As System.Windows.Forms.Label
    Friend WithEvents Frequency_Label As System.Windows.Forms.Label
    Friend WithEvents PAN_ID_Label As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
