<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Connection_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAC_Address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Send_Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Separator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Delete_Btn = New System.Windows.Forms.Button()
        Me.Property_Btn = New System.Windows.Forms.Button()
        Me.Up_Btn = New System.Windows.Forms.Button()
        Me.Down_Btn = New System.Windows.Forms.Button()
        Me.OK_Btn = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ColumnHeadersVisible = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.Connection_Name, Me.MAC_Address, Me.Send_Data, Me.Separator})
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 40
        Me.DataGridView1.RowTemplate.Height = 28
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(771, 156)
        Me.DataGridView1.TabIndex = 0
        '
        'No
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.No.DefaultCellStyle = DataGridViewCellStyle3
        Me.No.HeaderText = "No"
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.No.Width = 5
        '
        'Connection_Name
        '
        Me.Connection_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Connection_Name.DefaultCellStyle = DataGridViewCellStyle4
        Me.Connection_Name.FillWeight = 0.38!
        Me.Connection_Name.HeaderText = "Connection Name"
        Me.Connection_Name.Name = "Connection_Name"
        Me.Connection_Name.ReadOnly = True
        Me.Connection_Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MAC_Address
        '
        Me.MAC_Address.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MAC_Address.DefaultCellStyle = DataGridViewCellStyle5
        Me.MAC_Address.FillWeight = 0.45!
        Me.MAC_Address.HeaderText = "MAC Address"
        Me.MAC_Address.Name = "MAC_Address"
        Me.MAC_Address.ReadOnly = True
        Me.MAC_Address.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Send_Data
        '
        Me.Send_Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Send_Data.DefaultCellStyle = DataGridViewCellStyle6
        Me.Send_Data.FillWeight = 0.23!
        Me.Send_Data.HeaderText = "Send Data"
        Me.Send_Data.Name = "Send_Data"
        Me.Send_Data.ReadOnly = True
        Me.Send_Data.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Separator
        '
        Me.Separator.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Separator.DefaultCellStyle = DataGridViewCellStyle7
        Me.Separator.FillWeight = 0.59!
        Me.Separator.HeaderText = "Separator"
        Me.Separator.Name = "Separator"
        Me.Separator.ReadOnly = True
        Me.Separator.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Delete_Btn
        '
        Me.Delete_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Delete_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Delete_Btn.Location = New System.Drawing.Point(12, 174)
        Me.Delete_Btn.Name = "Delete_Btn"
        Me.Delete_Btn.Size = New System.Drawing.Size(85, 33)
        Me.Delete_Btn.TabIndex = 1
        Me.Delete_Btn.Text = "Delete"
        Me.Delete_Btn.UseVisualStyleBackColor = True
        '
        'Property_Btn
        '
        Me.Property_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Property_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Property_Btn.Location = New System.Drawing.Point(103, 174)
        Me.Property_Btn.Name = "Property_Btn"
        Me.Property_Btn.Size = New System.Drawing.Size(85, 33)
        Me.Property_Btn.TabIndex = 2
        Me.Property_Btn.Text = "Property"
        Me.Property_Btn.UseVisualStyleBackColor = True
        '
        'Up_Btn
        '
        Me.Up_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Up_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Up_Btn.Location = New System.Drawing.Point(194, 173)
        Me.Up_Btn.Name = "Up_Btn"
        Me.Up_Btn.Size = New System.Drawing.Size(85, 33)
        Me.Up_Btn.TabIndex = 3
        Me.Up_Btn.Text = "Up"
        Me.Up_Btn.UseVisualStyleBackColor = True
        '
        'Down_Btn
        '
        Me.Down_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Down_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Down_Btn.Location = New System.Drawing.Point(285, 174)
        Me.Down_Btn.Name = "Down_Btn"
        Me.Down_Btn.Size = New System.Drawing.Size(85, 33)
        Me.Down_Btn.TabIndex = 4
        Me.Down_Btn.Text = "Down"
        Me.Down_Btn.UseVisualStyleBackColor = True
        '
        'OK_Btn
        '
        Me.OK_Btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OK_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Btn.Location = New System.Drawing.Point(376, 174)
        Me.OK_Btn.Name = "OK_Btn"
        Me.OK_Btn.Size = New System.Drawing.Size(85, 33)
        Me.OK_Btn.TabIndex = 5
        Me.OK_Btn.Text = "OK"
        Me.OK_Btn.UseVisualStyleBackColor = True
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 213)
        Me.Controls.Add(Me.OK_Btn)
        Me.Controls.Add(Me.Down_Btn)
        Me.Controls.Add(Me.Up_Btn)
        Me.Controls.Add(Me.Property_Btn)
        Me.Controls.Add(Me.Delete_Btn)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Config"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Delete_Btn As System.Windows.Forms.Button
    Friend WithEvents Property_Btn As System.Windows.Forms.Button
    Friend WithEvents Up_Btn As System.Windows.Forms.Button
    Friend WithEvents Down_Btn As System.Windows.Forms.Button
    Friend WithEvents OK_Btn As System.Windows.Forms.Button
    Friend WithEvents No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Connection_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MAC_Address As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Send_Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Separator As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
