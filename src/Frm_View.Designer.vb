<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_View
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
        Me.Pnl_Button = New System.Windows.Forms.Panel()
        Me.Btn_Device = New System.Windows.Forms.Button()
        Me.Btn_Snap = New System.Windows.Forms.Button()
        Me.Motogazo = New System.Windows.Forms.PictureBox()
        Me.Pnl_Button.SuspendLayout()
        CType(Me.Motogazo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pnl_Button
        '
        Me.Pnl_Button.Controls.Add(Me.Btn_Device)
        Me.Pnl_Button.Controls.Add(Me.Btn_Snap)
        Me.Pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Button.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Button.Name = "Pnl_Button"
        Me.Pnl_Button.Size = New System.Drawing.Size(933, 24)
        Me.Pnl_Button.TabIndex = 0
        '
        'Btn_Device
        '
        Me.Btn_Device.Location = New System.Drawing.Point(0, 0)
        Me.Btn_Device.Name = "Btn_Device"
        Me.Btn_Device.Size = New System.Drawing.Size(96, 23)
        Me.Btn_Device.TabIndex = 0
        Me.Btn_Device.Text = "デバイス"
        Me.Btn_Device.UseVisualStyleBackColor = True
        '
        'Btn_Snap
        '
        Me.Btn_Snap.Location = New System.Drawing.Point(96, 0)
        Me.Btn_Snap.Name = "Btn_Snap"
        Me.Btn_Snap.Size = New System.Drawing.Size(96, 23)
        Me.Btn_Snap.TabIndex = 1
        Me.Btn_Snap.Text = "スナップ"
        Me.Btn_Snap.UseVisualStyleBackColor = True
        '
        'Motogazo
        '
        Me.Motogazo.Location = New System.Drawing.Point(84, 135)
        Me.Motogazo.Name = "Motogazo"
        Me.Motogazo.Size = New System.Drawing.Size(744, 353)
        Me.Motogazo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Motogazo.TabIndex = 1
        Me.Motogazo.TabStop = False
        '
        'Frm_View
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 598)
        Me.Controls.Add(Me.Motogazo)
        Me.Controls.Add(Me.Pnl_Button)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(198, 192)
        Me.Name = "Frm_View"
        Me.Text = "DS Snap"
        Me.Pnl_Button.ResumeLayout(False)
        CType(Me.Motogazo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Pnl_Button As Panel
    Friend WithEvents Btn_Snap As Button
    Friend WithEvents Btn_Device As Button
    Friend WithEvents Motogazo As PictureBox
End Class
