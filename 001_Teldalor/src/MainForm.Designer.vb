<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl_Main = New System.Windows.Forms.Panel()
        Me.btn_Meter = New System.Windows.Forms.Button()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.btn_Export = New System.Windows.Forms.Button()
        Me.btn_Next = New System.Windows.Forms.Button()
        Me.lb_Status = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pnl_Main
        '
        Me.pnl_Main.AutoScroll = True
        Me.pnl_Main.Location = New System.Drawing.Point(8, 51)
        Me.pnl_Main.Name = "pnl_Main"
        Me.pnl_Main.Size = New System.Drawing.Size(704, 600)
        Me.pnl_Main.TabIndex = 0
        '
        'btn_Meter
        '
        Me.btn_Meter.Location = New System.Drawing.Point(8, 12)
        Me.btn_Meter.Name = "btn_Meter"
        Me.btn_Meter.Size = New System.Drawing.Size(160, 31)
        Me.btn_Meter.TabIndex = 1
        Me.btn_Meter.Text = "Meter"
        '
        'btn_Clear
        '
        Me.btn_Clear.Location = New System.Drawing.Point(176, 12)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(160, 31)
        Me.btn_Clear.TabIndex = 2
        Me.btn_Clear.Text = "Clear meter records"
        '
        'btn_Export
        '
        Me.btn_Export.Location = New System.Drawing.Point(344, 12)
        Me.btn_Export.Name = "btn_Export"
        Me.btn_Export.Size = New System.Drawing.Size(160, 31)
        Me.btn_Export.TabIndex = 3
        Me.btn_Export.Text = "Export"
        '
        'btn_Next
        '
        Me.btn_Next.Location = New System.Drawing.Point(577, 657)
        Me.btn_Next.Name = "btn_Next"
        Me.btn_Next.Size = New System.Drawing.Size(135, 31)
        Me.btn_Next.TabIndex = 4
        Me.btn_Next.Text = "Next"
        Me.btn_Next.Visible = False
        '
        'lb_Status
        '
        Me.lb_Status.AutoSize = True
        Me.lb_Status.Location = New System.Drawing.Point(8, 694)
        Me.lb_Status.Name = "lb_Status"
        Me.lb_Status.Size = New System.Drawing.Size(0, 16)
        Me.lb_Status.TabIndex = 5
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 720)
        Me.Controls.Add(Me.lb_Status)
        Me.Controls.Add(Me.btn_Next)
        Me.Controls.Add(Me.btn_Export)
        Me.Controls.Add(Me.btn_Clear)
        Me.Controls.Add(Me.btn_Meter)
        Me.Controls.Add(Me.pnl_Main)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teldalor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Main As System.Windows.Forms.Panel
    Friend WithEvents btn_Meter As System.Windows.Forms.Button
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents btn_Export As System.Windows.Forms.Button
    Friend WithEvents btn_Next As System.Windows.Forms.Button
    Friend WithEvents lb_Status As System.Windows.Forms.Label
End Class
