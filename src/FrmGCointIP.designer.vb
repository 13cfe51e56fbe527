<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGCointIP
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnCheckIP = New System.Windows.Forms.Button
        Me.txtIPGCPOINT4 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT3 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT2 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT1 = New System.Windows.Forms.TextBox
        Me.lblTitle01 = New System.Windows.Forms.Label
        Me.txtHOSTKEY = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.Teal
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(304, 80)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(111, 42)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnCheckIP
        '
        Me.btnCheckIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCheckIP.BackColor = System.Drawing.Color.Teal
        Me.btnCheckIP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCheckIP.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCheckIP.ForeColor = System.Drawing.Color.White
        Me.btnCheckIP.Location = New System.Drawing.Point(304, 32)
        Me.btnCheckIP.Name = "btnCheckIP"
        Me.btnCheckIP.Size = New System.Drawing.Size(111, 42)
        Me.btnCheckIP.TabIndex = 21
        Me.btnCheckIP.Text = "接続確認"
        Me.btnCheckIP.UseVisualStyleBackColor = False
        '
        'txtIPGCPOINT4
        '
        Me.txtIPGCPOINT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT4.Location = New System.Drawing.Point(205, 57)
        Me.txtIPGCPOINT4.MaxLength = 3
        Me.txtIPGCPOINT4.Name = "txtIPGCPOINT4"
        Me.txtIPGCPOINT4.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT4.TabIndex = 26
        Me.txtIPGCPOINT4.Text = "255"
        '
        'txtIPGCPOINT3
        '
        Me.txtIPGCPOINT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT3.Location = New System.Drawing.Point(142, 57)
        Me.txtIPGCPOINT3.MaxLength = 3
        Me.txtIPGCPOINT3.Name = "txtIPGCPOINT3"
        Me.txtIPGCPOINT3.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT3.TabIndex = 25
        Me.txtIPGCPOINT3.Text = "255"
        '
        'txtIPGCPOINT2
        '
        Me.txtIPGCPOINT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT2.Location = New System.Drawing.Point(79, 57)
        Me.txtIPGCPOINT2.MaxLength = 3
        Me.txtIPGCPOINT2.Name = "txtIPGCPOINT2"
        Me.txtIPGCPOINT2.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT2.TabIndex = 24
        Me.txtIPGCPOINT2.Text = "255"
        '
        'txtIPGCPOINT1
        '
        Me.txtIPGCPOINT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT1.Location = New System.Drawing.Point(16, 57)
        Me.txtIPGCPOINT1.MaxLength = 3
        Me.txtIPGCPOINT1.Name = "txtIPGCPOINT1"
        Me.txtIPGCPOINT1.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT1.TabIndex = 23
        Me.txtIPGCPOINT1.Text = "255"
        '
        'lblTitle01
        '
        Me.lblTitle01.AutoSize = True
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(12, 30)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(240, 24)
        Me.lblTitle01.TabIndex = 22
        Me.lblTitle01.Text = "GCPOINT IPアドレス"
        '
        'txtHOSTKEY
        '
        Me.txtHOSTKEY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHOSTKEY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHOSTKEY.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHOSTKEY.Location = New System.Drawing.Point(12, 128)
        Me.txtHOSTKEY.MaxLength = 100
        Me.txtHOSTKEY.Name = "txtHOSTKEY"
        Me.txtHOSTKEY.Size = New System.Drawing.Size(404, 31)
        Me.txtHOSTKEY.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 24)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "ホスト鍵"
        '
        'FrmGCointIP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(426, 171)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHOSTKEY)
        Me.Controls.Add(Me.txtIPGCPOINT4)
        Me.Controls.Add(Me.txtIPGCPOINT3)
        Me.Controls.Add(Me.txtIPGCPOINT2)
        Me.Controls.Add(Me.txtIPGCPOINT1)
        Me.Controls.Add(Me.lblTitle01)
        Me.Controls.Add(Me.btnCheckIP)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "FrmGCointIP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GCPOINTのIPを入力してください"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCheckIP As System.Windows.Forms.Button
    Friend WithEvents txtIPGCPOINT4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle01 As System.Windows.Forms.Label
    Friend WithEvents txtHOSTKEY As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
