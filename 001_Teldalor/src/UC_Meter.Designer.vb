<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_Meter
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    Private Sub InitializeComponent()
        Me.cb_comport = New System.Windows.Forms.ComboBox
        Me.lb_comport = New System.Windows.Forms.Label
        Me.cb_Conway = New System.Windows.Forms.ComboBox
        Me.lbConway = New System.Windows.Forms.Label
        Me.cb_UserNo = New System.Windows.Forms.ComboBox
        Me.l_UserNo = New System.Windows.Forms.Label
        Me.PB_MeterPicture = New System.Windows.Forms.PictureBox
        Me.CB_Meter = New System.Windows.Forms.ComboBox
        Me.lb_Meter = New System.Windows.Forms.Label
        CType(Me.PB_MeterPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cb_comport
        '
        Me.cb_comport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_comport.FormattingEnabled = True
        Me.cb_comport.Location = New System.Drawing.Point(196, 514)
        Me.cb_comport.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cb_comport.Name = "cb_comport"
        Me.cb_comport.Size = New System.Drawing.Size(172, 24)
        Me.cb_comport.TabIndex = 14
        '
        'lb_comport
        '
        Me.lb_comport.AutoSize = True
        Me.lb_comport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_comport.ForeColor = System.Drawing.Color.White
        Me.lb_comport.Location = New System.Drawing.Point(16, 518)
        Me.lb_comport.Name = "lb_comport"
        Me.lb_comport.Size = New System.Drawing.Size(42, 16)
        Me.lb_comport.TabIndex = 13
        Me.lb_comport.Text = "label8"
        '
        'cb_Conway
        '
        Me.cb_Conway.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_Conway.FormattingEnabled = True
        Me.cb_Conway.Location = New System.Drawing.Point(196, 472)
        Me.cb_Conway.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cb_Conway.Name = "cb_Conway"
        Me.cb_Conway.Size = New System.Drawing.Size(172, 24)
        Me.cb_Conway.TabIndex = 14
        '
        'lbConway
        '
        Me.lbConway.AutoSize = True
        Me.lbConway.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConway.ForeColor = System.Drawing.Color.White
        Me.lbConway.Location = New System.Drawing.Point(16, 476)
        Me.lbConway.Name = "lbConway"
        Me.lbConway.Size = New System.Drawing.Size(49, 16)
        Me.lbConway.TabIndex = 13
        Me.lbConway.Text = "label8_"
        '
        'cb_UserNo
        '
        Me.cb_UserNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_UserNo.FormattingEnabled = True
        Me.cb_UserNo.Location = New System.Drawing.Point(196, 431)
        Me.cb_UserNo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.cb_UserNo.Name = "cb_UserNo"
        Me.cb_UserNo.Size = New System.Drawing.Size(172, 24)
        Me.cb_UserNo.TabIndex = 14
        '
        'l_UserNo
        '
        Me.l_UserNo.AutoSize = True
        Me.l_UserNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l_UserNo.ForeColor = System.Drawing.Color.White
        Me.l_UserNo.Location = New System.Drawing.Point(16, 435)
        Me.l_UserNo.Name = "l_UserNo"
        Me.l_UserNo.Size = New System.Drawing.Size(42, 16)
        Me.l_UserNo.TabIndex = 13
        Me.l_UserNo.Text = "label8"
        '
        'PB_MeterPicture
        '
        Me.PB_MeterPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_MeterPicture.Location = New System.Drawing.Point(19, 17)
        Me.PB_MeterPicture.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.PB_MeterPicture.Name = "PB_MeterPicture"
        Me.PB_MeterPicture.Size = New System.Drawing.Size(350, 350)
        Me.PB_MeterPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_MeterPicture.TabIndex = 5
        Me.PB_MeterPicture.TabStop = False
        '
        'CB_Meter
        '
        Me.CB_Meter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Meter.FormattingEnabled = True
        Me.CB_Meter.Location = New System.Drawing.Point(196, 390)
        Me.CB_Meter.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.CB_Meter.Name = "CB_Meter"
        Me.CB_Meter.Size = New System.Drawing.Size(172, 24)
        Me.CB_Meter.TabIndex = 4
        '
        'lb_Meter
        '
        Me.lb_Meter.AutoSize = True
        Me.lb_Meter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_Meter.ForeColor = System.Drawing.Color.White
        Me.lb_Meter.Location = New System.Drawing.Point(16, 394)
        Me.lb_Meter.Name = "lb_Meter"
        Me.lb_Meter.Size = New System.Drawing.Size(46, 16)
        Me.lb_Meter.TabIndex = 11
        Me.lb_Meter.Text = "Label3"
        '
        'UC_Meter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cb_comport)
        Me.Controls.Add(Me.lb_comport)
        Me.Controls.Add(Me.PB_MeterPicture)
        Me.Controls.Add(Me.cb_Conway)
        Me.Controls.Add(Me.lb_Meter)
        Me.Controls.Add(Me.lbConway)
        Me.Controls.Add(Me.CB_Meter)
        Me.Controls.Add(Me.cb_UserNo)
        Me.Controls.Add(Me.l_UserNo)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UC_Meter"
        Me.Size = New System.Drawing.Size(394, 566)
        CType(Me.PB_MeterPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_comport As System.Windows.Forms.ComboBox
    Friend WithEvents lb_comport As System.Windows.Forms.Label
    Friend WithEvents cb_Conway As System.Windows.Forms.ComboBox
    Friend WithEvents lbConway As System.Windows.Forms.Label
    Friend WithEvents cb_UserNo As System.Windows.Forms.ComboBox
    Friend WithEvents l_UserNo As System.Windows.Forms.Label
    Friend WithEvents PB_MeterPicture As System.Windows.Forms.PictureBox
    Friend WithEvents CB_Meter As System.Windows.Forms.ComboBox
    Friend WithEvents lb_Meter As System.Windows.Forms.Label

End Class
