<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPop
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
        Me.components = New System.ComponentModel.Container
        Me.LblMessage01 = New System.Windows.Forms.Label
        Me.LblMessage02 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LblMessage01
        '
        Me.LblMessage01.AutoSize = True
        Me.LblMessage01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMessage01.Location = New System.Drawing.Point(12, 19)
        Me.LblMessage01.Name = "LblMessage01"
        Me.LblMessage01.Size = New System.Drawing.Size(198, 19)
        Me.LblMessage01.TabIndex = 0
        Me.LblMessage01.Text = "少々お待ちください"
        '
        'LblMessage02
        '
        Me.LblMessage02.AutoSize = True
        Me.LblMessage02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMessage02.Location = New System.Drawing.Point(12, 61)
        Me.LblMessage02.Name = "LblMessage02"
        Me.LblMessage02.Size = New System.Drawing.Size(177, 19)
        Me.LblMessage02.TabIndex = 1
        Me.LblMessage02.Text = "ただ今準備中です"
        '
        'FrmPop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(397, 105)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblMessage02)
        Me.Controls.Add(Me.LblMessage01)
        Me.Name = "FrmPop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "準備中です"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblMessage01 As System.Windows.Forms.Label
    Friend WithEvents LblMessage02 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
