<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setting))
        Me.Close_Btn = New System.Windows.Forms.Button()
        Me.Channel_Box = New System.Windows.Forms.TextBox()
        Me.PAN_ID_Box = New System.Windows.Forms.TextBox()
        Me.Channel_Name = New System.Windows.Forms.Label()
        Me.PAN_ID_Name = New System.Windows.Forms.Label()
        Me.Setting_Start_Btn = New System.Windows.Forms.Button()
        Me.Channel_Min_Max = New System.Windows.Forms.Label()
        Me.PAN_ID_Min_Max = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'Close_Btn
        '
        Me.Close_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Close_Btn.Location = New System.Drawing.Point(174, 158)
        Me.Close_Btn.Name = "Close_Btn"
        Me.Close_Btn.Size = New System.Drawing.Size(78, 31)
        Me.Close_Btn.TabIndex = 0
        Me.Close_Btn.Text = "Back"
        Me.Close_Btn.UseVisualStyleBackColor = True
        '
        'Channel_Box
        '
        Me.Channel_Box.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Channel_Box.Location = New System.Drawing.Point(103, 38)
        Me.Channel_Box.MaxLength = 2
        Me.Channel_Box.Name = "Channel_Box"
        Me.Channel_Box.Size = New System.Drawing.Size(80, 22)
        Me.Channel_Box.TabIndex = 1
        Me.Channel_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PAN_ID_Box
        '
        Me.PAN_ID_Box.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAN_ID_Box.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PAN_ID_Box.Location = New System.Drawing.Point(103, 102)
        Me.PAN_ID_Box.MaxLength = 4
        Me.PAN_ID_Box.Name = "PAN_ID_Box"
        Me.PAN_ID_Box.Size = New System.Drawing.Size(80, 22)
        Me.PAN_ID_Box.TabIndex = 2
        Me.PAN_ID_Box.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Channel_Name
        '
        Me.Channel_Name.AutoSize = True
        Me.Channel_Name.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Channel_Name.Location = New System.Drawing.Point(14, 41)
        Me.Channel_Name.Name = "Channel_Name"
        Me.Channel_Name.Size = New System.Drawing.Size(64, 16)
        Me.Channel_Name.TabIndex = 4
        Me.Channel_Name.Text = "Channel"
        '
        'PAN_ID_Name
        '
        Me.PAN_ID_Name.AutoSize = True
        Me.PAN_ID_Name.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAN_ID_Name.Location = New System.Drawing.Point(14, 105)
        Me.PAN_ID_Name.Name = "PAN_ID_Name"
        Me.PAN_ID_Name.Size = New System.Drawing.Size(56, 16)
        Me.PAN_ID_Name.TabIndex = 5
        Me.PAN_ID_Name.Text = "PAN ID"
        '
        'Setting_Start_Btn
        '
        Me.Setting_Start_Btn.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Setting_Start_Btn.Location = New System.Drawing.Point(41, 158)
        Me.Setting_Start_Btn.Name = "Setting_Start_Btn"
        Me.Setting_Start_Btn.Size = New System.Drawing.Size(78, 31)
        Me.Setting_Start_Btn.TabIndex = 7
        Me.Setting_Start_Btn.Text = "Start"
        Me.Setting_Start_Btn.UseVisualStyleBackColor = True
        '
        'Channel_Min_Max
        '
        Me.Channel_Min_Max.AutoSize = True
        Me.Channel_Min_Max.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Channel_Min_Max.ForeColor = System.Drawing.Color.Red
        Me.Channel_Min_Max.Location = New System.Drawing.Point(189, 41)
        Me.Channel_Min_Max.Name = "Channel_Min_Max"
        Me.Channel_Min_Max.Size = New System.Drawing.Size(71, 16)
        Me.Channel_Min_Max.TabIndex = 8
        Me.Channel_Min_Max.Text = "[11～26]"
        '
        'PAN_ID_Min_Max
        '
        Me.PAN_ID_Min_Max.AutoSize = True
        Me.PAN_ID_Min_Max.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAN_ID_Min_Max.ForeColor = System.Drawing.Color.Red
        Me.PAN_ID_Min_Max.Location = New System.Drawing.Point(189, 105)
        Me.PAN_ID_Min_Max.Name = "PAN_ID_Min_Max"
        Me.PAN_ID_Min_Max.Size = New System.Drawing.Size(103, 16)
        Me.PAN_ID_Min_Max.TabIndex = 9
        Me.PAN_ID_Min_Max.Text = "[0001～FFF0]"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(1, 192)
        Me.ProgressBar.Maximum = 360
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(291, 23)
        Me.ProgressBar.TabIndex = 11
        Me.ProgressBar.Visible = False
        '
        'Setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(293, 216)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.PAN_ID_Min_Max)
        Me.Controls.Add(Me.Channel_Min_Max)
        Me.Controls.Add(Me.Setting_Start_Btn)
        Me.Controls.Add(Me.PAN_ID_Name)
        Me.Controls.Add(Me.Channel_Name)
        Me.Controls.Add(Me.PAN_ID_Box)
        Me.Controls.Add(Me.Channel_Box)
        Me.Controls.Add(Me.Close_Btn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Setting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Close_Btn As System.Windows.Forms.Button
    Friend WithEvents Channel_Box As System.Windows.Forms.TextBox
    Friend WithEvents PAN_ID_Box As System.Windows.Forms.TextBox
    Friend WithEvents Channel_Name As System.Windows.Forms.Label
    Friend WithEvents PAN_ID_Name As System.Windows.Forms.Label
    Friend WithEvents Setting_Start_Btn As System.Windows.Forms.Button
    Friend WithEvents Channel_Min_Max As System.Windows.Forms.Label
    Friend WithEvents PAN_ID_Min_Max As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
End Class
