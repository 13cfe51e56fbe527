<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGCPOINTSET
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
        Me.lblTitle01 = New System.Windows.Forms.Label
        Me.lblTitle02 = New System.Windows.Forms.Label
        Me.txtIPOYAKI1 = New System.Windows.Forms.TextBox
        Me.txtIPOYAKI2 = New System.Windows.Forms.TextBox
        Me.txtIPOYAKI3 = New System.Windows.Forms.TextBox
        Me.txtIPOYAKI4 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT4 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT3 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT2 = New System.Windows.Forms.TextBox
        Me.txtIPGCPOINT1 = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbKotei = New System.Windows.Forms.RadioButton
        Me.rbDHCP = New System.Windows.Forms.RadioButton
        Me.lblMsg = New System.Windows.Forms.Label
        Me.btnSetStart = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtEQUIPTNO = New System.Windows.Forms.TextBox
        Me.lblEQUIPTNO = New System.Windows.Forms.Label
        Me.txtUSERNO = New System.Windows.Forms.TextBox
        Me.lblUSRNo = New System.Windows.Forms.Label
        Me.txtIPDNS4 = New System.Windows.Forms.TextBox
        Me.txtIPDNS3 = New System.Windows.Forms.TextBox
        Me.txtIPDNS2 = New System.Windows.Forms.TextBox
        Me.txtIPDNS1 = New System.Windows.Forms.TextBox
        Me.lblTitle03 = New System.Windows.Forms.Label
        Me.BtnKakunin = New System.Windows.Forms.Button
        Me.GrpKotei = New System.Windows.Forms.GroupBox
        Me.txtGATEWAY4 = New System.Windows.Forms.TextBox
        Me.txtGATEWAY3 = New System.Windows.Forms.TextBox
        Me.txtGATEWAY2 = New System.Windows.Forms.TextBox
        Me.txtGATEWAY1 = New System.Windows.Forms.TextBox
        Me.lblTitle06 = New System.Windows.Forms.Label
        Me.txtSUBNET4 = New System.Windows.Forms.TextBox
        Me.txtSUBNET3 = New System.Windows.Forms.TextBox
        Me.txtSUBNET2 = New System.Windows.Forms.TextBox
        Me.txtSUBNET1 = New System.Windows.Forms.TextBox
        Me.lblTitle05 = New System.Windows.Forms.Label
        Me.txtKOTEIIP4 = New System.Windows.Forms.TextBox
        Me.txtKOTEIIP3 = New System.Windows.Forms.TextBox
        Me.txtKOTEIIP2 = New System.Windows.Forms.TextBox
        Me.txtKOTEIIP1 = New System.Windows.Forms.TextBox
        Me.lblTitle04 = New System.Windows.Forms.Label
        Me.txtUPLOADSRV = New System.Windows.Forms.TextBox
        Me.lblUPLOADSRV = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdURL_TEST = New System.Windows.Forms.RadioButton
        Me.rdURL_BEMS = New System.Windows.Forms.RadioButton
        Me.txtIPDNS24 = New System.Windows.Forms.TextBox
        Me.txtIPDNS23 = New System.Windows.Forms.TextBox
        Me.txtIPDNS22 = New System.Windows.Forms.TextBox
        Me.txtIPDNS21 = New System.Windows.Forms.TextBox
        Me.lblTitle07 = New System.Windows.Forms.Label
        Me.rdURL_TEST2 = New System.Windows.Forms.RadioButton
        Me.txtDelay = New System.Windows.Forms.TextBox
        Me.lblTitle08 = New System.Windows.Forms.Label
        Me.txtIPDNS34 = New System.Windows.Forms.TextBox
        Me.txtIPDNS33 = New System.Windows.Forms.TextBox
        Me.txtIPDNS32 = New System.Windows.Forms.TextBox
        Me.txtIPDNS31 = New System.Windows.Forms.TextBox
        Me.lblTitle09 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GrpKotei.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle01
        '
        Me.lblTitle01.AutoSize = True
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(28, 185)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(186, 24)
        Me.lblTitle01.TabIndex = 0
        Me.lblTitle01.Text = "親機IPアドレス"
        '
        'lblTitle02
        '
        Me.lblTitle02.AutoSize = True
        Me.lblTitle02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle02.Location = New System.Drawing.Point(28, 110)
        Me.lblTitle02.Name = "lblTitle02"
        Me.lblTitle02.Size = New System.Drawing.Size(315, 24)
        Me.lblTitle02.TabIndex = 1
        Me.lblTitle02.Text = "対象GCPOINT 現IPアドレス"
        '
        'txtIPOYAKI1
        '
        Me.txtIPOYAKI1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPOYAKI1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPOYAKI1.Location = New System.Drawing.Point(34, 221)
        Me.txtIPOYAKI1.MaxLength = 3
        Me.txtIPOYAKI1.Name = "txtIPOYAKI1"
        Me.txtIPOYAKI1.Size = New System.Drawing.Size(57, 31)
        Me.txtIPOYAKI1.TabIndex = 4
        Me.txtIPOYAKI1.Text = "255"
        '
        'txtIPOYAKI2
        '
        Me.txtIPOYAKI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPOYAKI2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPOYAKI2.Location = New System.Drawing.Point(97, 221)
        Me.txtIPOYAKI2.MaxLength = 3
        Me.txtIPOYAKI2.Name = "txtIPOYAKI2"
        Me.txtIPOYAKI2.Size = New System.Drawing.Size(57, 31)
        Me.txtIPOYAKI2.TabIndex = 5
        Me.txtIPOYAKI2.Text = "255"
        '
        'txtIPOYAKI3
        '
        Me.txtIPOYAKI3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPOYAKI3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPOYAKI3.Location = New System.Drawing.Point(160, 221)
        Me.txtIPOYAKI3.MaxLength = 3
        Me.txtIPOYAKI3.Name = "txtIPOYAKI3"
        Me.txtIPOYAKI3.Size = New System.Drawing.Size(57, 31)
        Me.txtIPOYAKI3.TabIndex = 6
        Me.txtIPOYAKI3.Text = "255"
        '
        'txtIPOYAKI4
        '
        Me.txtIPOYAKI4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPOYAKI4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPOYAKI4.Location = New System.Drawing.Point(223, 221)
        Me.txtIPOYAKI4.MaxLength = 3
        Me.txtIPOYAKI4.Name = "txtIPOYAKI4"
        Me.txtIPOYAKI4.Size = New System.Drawing.Size(57, 31)
        Me.txtIPOYAKI4.TabIndex = 7
        Me.txtIPOYAKI4.Text = "255"
        '
        'txtIPGCPOINT4
        '
        Me.txtIPGCPOINT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT4.Location = New System.Drawing.Point(224, 142)
        Me.txtIPGCPOINT4.MaxLength = 3
        Me.txtIPGCPOINT4.Name = "txtIPGCPOINT4"
        Me.txtIPGCPOINT4.ReadOnly = True
        Me.txtIPGCPOINT4.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT4.TabIndex = 11
        Me.txtIPGCPOINT4.Text = "255"
        '
        'txtIPGCPOINT3
        '
        Me.txtIPGCPOINT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT3.Location = New System.Drawing.Point(161, 142)
        Me.txtIPGCPOINT3.MaxLength = 3
        Me.txtIPGCPOINT3.Name = "txtIPGCPOINT3"
        Me.txtIPGCPOINT3.ReadOnly = True
        Me.txtIPGCPOINT3.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT3.TabIndex = 10
        Me.txtIPGCPOINT3.Text = "255"
        '
        'txtIPGCPOINT2
        '
        Me.txtIPGCPOINT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT2.Location = New System.Drawing.Point(98, 142)
        Me.txtIPGCPOINT2.MaxLength = 3
        Me.txtIPGCPOINT2.Name = "txtIPGCPOINT2"
        Me.txtIPGCPOINT2.ReadOnly = True
        Me.txtIPGCPOINT2.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT2.TabIndex = 9
        Me.txtIPGCPOINT2.Text = "255"
        '
        'txtIPGCPOINT1
        '
        Me.txtIPGCPOINT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPGCPOINT1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPGCPOINT1.Location = New System.Drawing.Point(35, 142)
        Me.txtIPGCPOINT1.MaxLength = 3
        Me.txtIPGCPOINT1.Name = "txtIPGCPOINT1"
        Me.txtIPGCPOINT1.ReadOnly = True
        Me.txtIPGCPOINT1.Size = New System.Drawing.Size(57, 31)
        Me.txtIPGCPOINT1.TabIndex = 8
        Me.txtIPGCPOINT1.Text = "255"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbKotei)
        Me.GroupBox1.Controls.Add(Me.rbDHCP)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(32, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(255, 47)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        '
        'rbKotei
        '
        Me.rbKotei.AutoSize = True
        Me.rbKotei.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbKotei.Location = New System.Drawing.Point(118, 9)
        Me.rbKotei.Name = "rbKotei"
        Me.rbKotei.Size = New System.Drawing.Size(104, 28)
        Me.rbKotei.TabIndex = 1
        Me.rbKotei.TabStop = True
        Me.rbKotei.Text = "固定IP"
        Me.rbKotei.UseVisualStyleBackColor = True
        '
        'rbDHCP
        '
        Me.rbDHCP.AutoSize = True
        Me.rbDHCP.Checked = True
        Me.rbDHCP.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbDHCP.Location = New System.Drawing.Point(20, 9)
        Me.rbDHCP.Name = "rbDHCP"
        Me.rbDHCP.Size = New System.Drawing.Size(80, 28)
        Me.rbDHCP.TabIndex = 0
        Me.rbDHCP.TabStop = True
        Me.rbDHCP.Text = "DHCP"
        Me.rbDHCP.UseVisualStyleBackColor = True
        '
        'lblMsg
        '
        Me.lblMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(-2, 581)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(773, 26)
        Me.lblMsg.TabIndex = 11
        Me.lblMsg.Text = "メッセージエリア"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSetStart
        '
        Me.btnSetStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSetStart.BackColor = System.Drawing.Color.Teal
        Me.btnSetStart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSetStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetStart.ForeColor = System.Drawing.Color.White
        Me.btnSetStart.Location = New System.Drawing.Point(567, 519)
        Me.btnSetStart.Name = "btnSetStart"
        Me.btnSetStart.Size = New System.Drawing.Size(150, 42)
        Me.btnSetStart.TabIndex = 13
        Me.btnSetStart.Text = "設定開始"
        Me.btnSetStart.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(37, 519)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(150, 42)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "閉じる"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtEQUIPTNO)
        Me.Panel1.Controls.Add(Me.lblEQUIPTNO)
        Me.Panel1.Controls.Add(Me.txtUSERNO)
        Me.Panel1.Controls.Add(Me.lblUSRNo)
        Me.Panel1.Location = New System.Drawing.Point(32, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(372, 51)
        Me.Panel1.TabIndex = 12
        '
        'txtEQUIPTNO
        '
        Me.txtEQUIPTNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEQUIPTNO.Location = New System.Drawing.Point(287, 8)
        Me.txtEQUIPTNO.MaxLength = 3
        Me.txtEQUIPTNO.Name = "txtEQUIPTNO"
        Me.txtEQUIPTNO.Size = New System.Drawing.Size(69, 31)
        Me.txtEQUIPTNO.TabIndex = 3
        Me.txtEQUIPTNO.Text = "1"
        Me.txtEQUIPTNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEQUIPTNO
        '
        Me.lblEQUIPTNO.AutoSize = True
        Me.lblEQUIPTNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEQUIPTNO.Location = New System.Drawing.Point(196, 15)
        Me.lblEQUIPTNO.Name = "lblEQUIPTNO"
        Me.lblEQUIPTNO.Size = New System.Drawing.Size(99, 24)
        Me.lblEQUIPTNO.TabIndex = 2
        Me.lblEQUIPTNO.Text = "端末No."
        '
        'txtUSERNO
        '
        Me.txtUSERNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUSERNO.Location = New System.Drawing.Point(121, 11)
        Me.txtUSERNO.MaxLength = 4
        Me.txtUSERNO.Name = "txtUSERNO"
        Me.txtUSERNO.Size = New System.Drawing.Size(69, 31)
        Me.txtUSERNO.TabIndex = 2
        Me.txtUSERNO.Text = "201"
        Me.txtUSERNO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUSRNo
        '
        Me.lblUSRNo.AutoSize = True
        Me.lblUSRNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUSRNo.Location = New System.Drawing.Point(4, 15)
        Me.lblUSRNo.Name = "lblUSRNo"
        Me.lblUSRNo.Size = New System.Drawing.Size(114, 24)
        Me.lblUSRNo.TabIndex = 0
        Me.lblUSRNo.Text = "USER No."
        '
        'txtIPDNS4
        '
        Me.txtIPDNS4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS4.Location = New System.Drawing.Point(224, 287)
        Me.txtIPDNS4.MaxLength = 3
        Me.txtIPDNS4.Name = "txtIPDNS4"
        Me.txtIPDNS4.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS4.TabIndex = 18
        Me.txtIPDNS4.Text = "255"
        '
        'txtIPDNS3
        '
        Me.txtIPDNS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS3.Location = New System.Drawing.Point(161, 287)
        Me.txtIPDNS3.MaxLength = 3
        Me.txtIPDNS3.Name = "txtIPDNS3"
        Me.txtIPDNS3.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS3.TabIndex = 17
        Me.txtIPDNS3.Text = "255"
        '
        'txtIPDNS2
        '
        Me.txtIPDNS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS2.Location = New System.Drawing.Point(98, 287)
        Me.txtIPDNS2.MaxLength = 3
        Me.txtIPDNS2.Name = "txtIPDNS2"
        Me.txtIPDNS2.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS2.TabIndex = 16
        Me.txtIPDNS2.Text = "255"
        '
        'txtIPDNS1
        '
        Me.txtIPDNS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS1.Location = New System.Drawing.Point(35, 287)
        Me.txtIPDNS1.MaxLength = 3
        Me.txtIPDNS1.Name = "txtIPDNS1"
        Me.txtIPDNS1.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS1.TabIndex = 15
        Me.txtIPDNS1.Text = "255"
        '
        'lblTitle03
        '
        Me.lblTitle03.AutoSize = True
        Me.lblTitle03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle03.Location = New System.Drawing.Point(28, 255)
        Me.lblTitle03.Name = "lblTitle03"
        Me.lblTitle03.Size = New System.Drawing.Size(149, 24)
        Me.lblTitle03.TabIndex = 14
        Me.lblTitle03.Text = "DNSアドレス"
        '
        'BtnKakunin
        '
        Me.BtnKakunin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnKakunin.BackColor = System.Drawing.Color.Teal
        Me.BtnKakunin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.BtnKakunin.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnKakunin.ForeColor = System.Drawing.Color.White
        Me.BtnKakunin.Location = New System.Drawing.Point(628, 8)
        Me.BtnKakunin.Name = "BtnKakunin"
        Me.BtnKakunin.Size = New System.Drawing.Size(111, 42)
        Me.BtnKakunin.TabIndex = 19
        Me.BtnKakunin.Text = "接続確認"
        Me.BtnKakunin.UseVisualStyleBackColor = False
        '
        'GrpKotei
        '
        Me.GrpKotei.Controls.Add(Me.txtGATEWAY4)
        Me.GrpKotei.Controls.Add(Me.txtGATEWAY3)
        Me.GrpKotei.Controls.Add(Me.txtGATEWAY2)
        Me.GrpKotei.Controls.Add(Me.txtGATEWAY1)
        Me.GrpKotei.Controls.Add(Me.lblTitle06)
        Me.GrpKotei.Controls.Add(Me.txtSUBNET4)
        Me.GrpKotei.Controls.Add(Me.txtSUBNET3)
        Me.GrpKotei.Controls.Add(Me.txtSUBNET2)
        Me.GrpKotei.Controls.Add(Me.txtSUBNET1)
        Me.GrpKotei.Controls.Add(Me.lblTitle05)
        Me.GrpKotei.Controls.Add(Me.txtKOTEIIP4)
        Me.GrpKotei.Controls.Add(Me.txtKOTEIIP3)
        Me.GrpKotei.Controls.Add(Me.txtKOTEIIP2)
        Me.GrpKotei.Controls.Add(Me.txtKOTEIIP1)
        Me.GrpKotei.Controls.Add(Me.lblTitle04)
        Me.GrpKotei.Location = New System.Drawing.Point(422, 56)
        Me.GrpKotei.Name = "GrpKotei"
        Me.GrpKotei.Size = New System.Drawing.Size(317, 289)
        Me.GrpKotei.TabIndex = 20
        Me.GrpKotei.TabStop = False
        Me.GrpKotei.Text = "固定IP設定"
        '
        'txtGATEWAY4
        '
        Me.txtGATEWAY4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGATEWAY4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGATEWAY4.Location = New System.Drawing.Point(210, 235)
        Me.txtGATEWAY4.MaxLength = 3
        Me.txtGATEWAY4.Name = "txtGATEWAY4"
        Me.txtGATEWAY4.Size = New System.Drawing.Size(57, 31)
        Me.txtGATEWAY4.TabIndex = 22
        Me.txtGATEWAY4.Text = "255"
        '
        'txtGATEWAY3
        '
        Me.txtGATEWAY3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGATEWAY3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGATEWAY3.Location = New System.Drawing.Point(147, 235)
        Me.txtGATEWAY3.MaxLength = 3
        Me.txtGATEWAY3.Name = "txtGATEWAY3"
        Me.txtGATEWAY3.Size = New System.Drawing.Size(57, 31)
        Me.txtGATEWAY3.TabIndex = 21
        Me.txtGATEWAY3.Text = "255"
        '
        'txtGATEWAY2
        '
        Me.txtGATEWAY2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGATEWAY2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGATEWAY2.Location = New System.Drawing.Point(84, 235)
        Me.txtGATEWAY2.MaxLength = 3
        Me.txtGATEWAY2.Name = "txtGATEWAY2"
        Me.txtGATEWAY2.Size = New System.Drawing.Size(57, 31)
        Me.txtGATEWAY2.TabIndex = 20
        Me.txtGATEWAY2.Text = "255"
        '
        'txtGATEWAY1
        '
        Me.txtGATEWAY1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGATEWAY1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGATEWAY1.Location = New System.Drawing.Point(21, 235)
        Me.txtGATEWAY1.MaxLength = 3
        Me.txtGATEWAY1.Name = "txtGATEWAY1"
        Me.txtGATEWAY1.Size = New System.Drawing.Size(57, 31)
        Me.txtGATEWAY1.TabIndex = 19
        Me.txtGATEWAY1.Text = "255"
        '
        'lblTitle06
        '
        Me.lblTitle06.AutoSize = True
        Me.lblTitle06.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle06.Location = New System.Drawing.Point(15, 199)
        Me.lblTitle06.Name = "lblTitle06"
        Me.lblTitle06.Size = New System.Drawing.Size(160, 24)
        Me.lblTitle06.TabIndex = 18
        Me.lblTitle06.Text = "ゲートウェイ"
        '
        'txtSUBNET4
        '
        Me.txtSUBNET4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSUBNET4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSUBNET4.Location = New System.Drawing.Point(212, 151)
        Me.txtSUBNET4.MaxLength = 3
        Me.txtSUBNET4.Name = "txtSUBNET4"
        Me.txtSUBNET4.Size = New System.Drawing.Size(57, 31)
        Me.txtSUBNET4.TabIndex = 17
        Me.txtSUBNET4.Text = "255"
        '
        'txtSUBNET3
        '
        Me.txtSUBNET3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSUBNET3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSUBNET3.Location = New System.Drawing.Point(149, 151)
        Me.txtSUBNET3.MaxLength = 3
        Me.txtSUBNET3.Name = "txtSUBNET3"
        Me.txtSUBNET3.Size = New System.Drawing.Size(57, 31)
        Me.txtSUBNET3.TabIndex = 16
        Me.txtSUBNET3.Text = "255"
        '
        'txtSUBNET2
        '
        Me.txtSUBNET2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSUBNET2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSUBNET2.Location = New System.Drawing.Point(86, 151)
        Me.txtSUBNET2.MaxLength = 3
        Me.txtSUBNET2.Name = "txtSUBNET2"
        Me.txtSUBNET2.Size = New System.Drawing.Size(57, 31)
        Me.txtSUBNET2.TabIndex = 15
        Me.txtSUBNET2.Text = "255"
        '
        'txtSUBNET1
        '
        Me.txtSUBNET1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSUBNET1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSUBNET1.Location = New System.Drawing.Point(23, 151)
        Me.txtSUBNET1.MaxLength = 3
        Me.txtSUBNET1.Name = "txtSUBNET1"
        Me.txtSUBNET1.Size = New System.Drawing.Size(57, 31)
        Me.txtSUBNET1.TabIndex = 14
        Me.txtSUBNET1.Text = "255"
        '
        'lblTitle05
        '
        Me.lblTitle05.AutoSize = True
        Me.lblTitle05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle05.Location = New System.Drawing.Point(17, 115)
        Me.lblTitle05.Name = "lblTitle05"
        Me.lblTitle05.Size = New System.Drawing.Size(210, 24)
        Me.lblTitle05.TabIndex = 13
        Me.lblTitle05.Text = "サブネットマスク"
        '
        'txtKOTEIIP4
        '
        Me.txtKOTEIIP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKOTEIIP4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKOTEIIP4.Location = New System.Drawing.Point(210, 65)
        Me.txtKOTEIIP4.MaxLength = 3
        Me.txtKOTEIIP4.Name = "txtKOTEIIP4"
        Me.txtKOTEIIP4.Size = New System.Drawing.Size(57, 31)
        Me.txtKOTEIIP4.TabIndex = 12
        Me.txtKOTEIIP4.Text = "255"
        '
        'txtKOTEIIP3
        '
        Me.txtKOTEIIP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKOTEIIP3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKOTEIIP3.Location = New System.Drawing.Point(147, 65)
        Me.txtKOTEIIP3.MaxLength = 3
        Me.txtKOTEIIP3.Name = "txtKOTEIIP3"
        Me.txtKOTEIIP3.Size = New System.Drawing.Size(57, 31)
        Me.txtKOTEIIP3.TabIndex = 11
        Me.txtKOTEIIP3.Text = "255"
        '
        'txtKOTEIIP2
        '
        Me.txtKOTEIIP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKOTEIIP2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKOTEIIP2.Location = New System.Drawing.Point(84, 65)
        Me.txtKOTEIIP2.MaxLength = 3
        Me.txtKOTEIIP2.Name = "txtKOTEIIP2"
        Me.txtKOTEIIP2.Size = New System.Drawing.Size(57, 31)
        Me.txtKOTEIIP2.TabIndex = 10
        Me.txtKOTEIIP2.Text = "255"
        '
        'txtKOTEIIP1
        '
        Me.txtKOTEIIP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKOTEIIP1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKOTEIIP1.Location = New System.Drawing.Point(21, 65)
        Me.txtKOTEIIP1.MaxLength = 3
        Me.txtKOTEIIP1.Name = "txtKOTEIIP1"
        Me.txtKOTEIIP1.Size = New System.Drawing.Size(57, 31)
        Me.txtKOTEIIP1.TabIndex = 9
        Me.txtKOTEIIP1.Text = "255"
        '
        'lblTitle04
        '
        Me.lblTitle04.AutoSize = True
        Me.lblTitle04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle04.Location = New System.Drawing.Point(15, 29)
        Me.lblTitle04.Name = "lblTitle04"
        Me.lblTitle04.Size = New System.Drawing.Size(186, 24)
        Me.lblTitle04.TabIndex = 8
        Me.lblTitle04.Text = "固定IPアドレス"
        '
        'txtUPLOADSRV
        '
        Me.txtUPLOADSRV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUPLOADSRV.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUPLOADSRV.Location = New System.Drawing.Point(388, 426)
        Me.txtUPLOADSRV.MaxLength = 255
        Me.txtUPLOADSRV.Name = "txtUPLOADSRV"
        Me.txtUPLOADSRV.Size = New System.Drawing.Size(350, 31)
        Me.txtUPLOADSRV.TabIndex = 22
        '
        'lblUPLOADSRV
        '
        Me.lblUPLOADSRV.AutoSize = True
        Me.lblUPLOADSRV.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUPLOADSRV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblUPLOADSRV.Location = New System.Drawing.Point(385, 353)
        Me.lblUPLOADSRV.Name = "lblUPLOADSRV"
        Me.lblUPLOADSRV.Size = New System.Drawing.Size(224, 24)
        Me.lblUPLOADSRV.TabIndex = 21
        Me.lblUPLOADSRV.Text = "アップロード先URL"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdURL_TEST2)
        Me.GroupBox2.Controls.Add(Me.rdURL_TEST)
        Me.GroupBox2.Controls.Add(Me.rdURL_BEMS)
        Me.GroupBox2.Location = New System.Drawing.Point(386, 377)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(352, 45)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'rdURL_TEST
        '
        Me.rdURL_TEST.AutoSize = True
        Me.rdURL_TEST.Checked = True
        Me.rdURL_TEST.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdURL_TEST.Location = New System.Drawing.Point(124, 11)
        Me.rdURL_TEST.Name = "rdURL_TEST"
        Me.rdURL_TEST.Size = New System.Drawing.Size(80, 28)
        Me.rdURL_TEST.TabIndex = 2
        Me.rdURL_TEST.TabStop = True
        Me.rdURL_TEST.Text = "TEST"
        Me.rdURL_TEST.UseVisualStyleBackColor = True
        '
        'rdURL_BEMS
        '
        Me.rdURL_BEMS.AutoSize = True
        Me.rdURL_BEMS.Checked = True
        Me.rdURL_BEMS.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdURL_BEMS.Location = New System.Drawing.Point(23, 11)
        Me.rdURL_BEMS.Name = "rdURL_BEMS"
        Me.rdURL_BEMS.Size = New System.Drawing.Size(80, 28)
        Me.rdURL_BEMS.TabIndex = 1
        Me.rdURL_BEMS.TabStop = True
        Me.rdURL_BEMS.Text = "BEMS"
        Me.rdURL_BEMS.UseVisualStyleBackColor = True
        '
        'txtIPDNS24
        '
        Me.txtIPDNS24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS24.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS24.Location = New System.Drawing.Point(224, 353)
        Me.txtIPDNS24.MaxLength = 3
        Me.txtIPDNS24.Name = "txtIPDNS24"
        Me.txtIPDNS24.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS24.TabIndex = 28
        Me.txtIPDNS24.Text = "255"
        '
        'txtIPDNS23
        '
        Me.txtIPDNS23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS23.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS23.Location = New System.Drawing.Point(161, 353)
        Me.txtIPDNS23.MaxLength = 3
        Me.txtIPDNS23.Name = "txtIPDNS23"
        Me.txtIPDNS23.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS23.TabIndex = 27
        Me.txtIPDNS23.Text = "255"
        '
        'txtIPDNS22
        '
        Me.txtIPDNS22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS22.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS22.Location = New System.Drawing.Point(98, 353)
        Me.txtIPDNS22.MaxLength = 3
        Me.txtIPDNS22.Name = "txtIPDNS22"
        Me.txtIPDNS22.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS22.TabIndex = 26
        Me.txtIPDNS22.Text = "255"
        '
        'txtIPDNS21
        '
        Me.txtIPDNS21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS21.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS21.Location = New System.Drawing.Point(35, 353)
        Me.txtIPDNS21.MaxLength = 3
        Me.txtIPDNS21.Name = "txtIPDNS21"
        Me.txtIPDNS21.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS21.TabIndex = 25
        Me.txtIPDNS21.Text = "255"
        '
        'lblTitle07
        '
        Me.lblTitle07.AutoSize = True
        Me.lblTitle07.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle07.Location = New System.Drawing.Point(28, 321)
        Me.lblTitle07.Name = "lblTitle07"
        Me.lblTitle07.Size = New System.Drawing.Size(162, 24)
        Me.lblTitle07.TabIndex = 24
        Me.lblTitle07.Text = "DNSアドレス2"
        '
        'rdURL_TEST2
        '
        Me.rdURL_TEST2.AutoSize = True
        Me.rdURL_TEST2.Checked = True
        Me.rdURL_TEST2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdURL_TEST2.Location = New System.Drawing.Point(234, 11)
        Me.rdURL_TEST2.Name = "rdURL_TEST2"
        Me.rdURL_TEST2.Size = New System.Drawing.Size(80, 28)
        Me.rdURL_TEST2.TabIndex = 3
        Me.rdURL_TEST2.TabStop = True
        Me.rdURL_TEST2.Text = "TEST"
        Me.rdURL_TEST2.UseVisualStyleBackColor = True
        '
        'txtDelay
        '
        Me.txtDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDelay.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDelay.Location = New System.Drawing.Point(578, 471)
        Me.txtDelay.MaxLength = 3
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.Size = New System.Drawing.Size(57, 31)
        Me.txtDelay.TabIndex = 30
        Me.txtDelay.Text = "255"
        '
        'lblTitle08
        '
        Me.lblTitle08.AutoSize = True
        Me.lblTitle08.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle08.Location = New System.Drawing.Point(385, 473)
        Me.lblTitle08.Name = "lblTitle08"
        Me.lblTitle08.Size = New System.Drawing.Size(185, 24)
        Me.lblTitle08.TabIndex = 29
        Me.lblTitle08.Text = "遅延時間（秒）"
        '
        'txtIPDNS34
        '
        Me.txtIPDNS34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS34.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS34.Location = New System.Drawing.Point(224, 419)
        Me.txtIPDNS34.MaxLength = 3
        Me.txtIPDNS34.Name = "txtIPDNS34"
        Me.txtIPDNS34.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS34.TabIndex = 35
        Me.txtIPDNS34.Text = "255"
        '
        'txtIPDNS33
        '
        Me.txtIPDNS33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS33.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS33.Location = New System.Drawing.Point(161, 419)
        Me.txtIPDNS33.MaxLength = 3
        Me.txtIPDNS33.Name = "txtIPDNS33"
        Me.txtIPDNS33.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS33.TabIndex = 34
        Me.txtIPDNS33.Text = "255"
        '
        'txtIPDNS32
        '
        Me.txtIPDNS32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS32.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS32.Location = New System.Drawing.Point(98, 419)
        Me.txtIPDNS32.MaxLength = 3
        Me.txtIPDNS32.Name = "txtIPDNS32"
        Me.txtIPDNS32.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS32.TabIndex = 33
        Me.txtIPDNS32.Text = "255"
        '
        'txtIPDNS31
        '
        Me.txtIPDNS31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIPDNS31.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPDNS31.Location = New System.Drawing.Point(35, 419)
        Me.txtIPDNS31.MaxLength = 3
        Me.txtIPDNS31.Name = "txtIPDNS31"
        Me.txtIPDNS31.Size = New System.Drawing.Size(57, 31)
        Me.txtIPDNS31.TabIndex = 32
        Me.txtIPDNS31.Text = "255"
        '
        'lblTitle09
        '
        Me.lblTitle09.AutoSize = True
        Me.lblTitle09.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTitle09.Location = New System.Drawing.Point(28, 387)
        Me.lblTitle09.Name = "lblTitle09"
        Me.lblTitle09.Size = New System.Drawing.Size(162, 24)
        Me.lblTitle09.TabIndex = 31
        Me.lblTitle09.Text = "DNSアドレス3"
        '
        'frmGCPOINTSET
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(770, 606)
        Me.Controls.Add(Me.txtIPDNS34)
        Me.Controls.Add(Me.txtIPDNS33)
        Me.Controls.Add(Me.txtIPDNS32)
        Me.Controls.Add(Me.txtIPDNS31)
        Me.Controls.Add(Me.lblTitle09)
        Me.Controls.Add(Me.txtDelay)
        Me.Controls.Add(Me.lblTitle08)
        Me.Controls.Add(Me.txtIPDNS24)
        Me.Controls.Add(Me.txtIPDNS23)
        Me.Controls.Add(Me.txtIPDNS22)
        Me.Controls.Add(Me.txtIPDNS21)
        Me.Controls.Add(Me.lblTitle07)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtUPLOADSRV)
        Me.Controls.Add(Me.lblUPLOADSRV)
        Me.Controls.Add(Me.GrpKotei)
        Me.Controls.Add(Me.BtnKakunin)
        Me.Controls.Add(Me.txtIPDNS4)
        Me.Controls.Add(Me.txtIPDNS3)
        Me.Controls.Add(Me.txtIPDNS2)
        Me.Controls.Add(Me.txtIPDNS1)
        Me.Controls.Add(Me.lblTitle03)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSetStart)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtIPGCPOINT4)
        Me.Controls.Add(Me.txtIPGCPOINT3)
        Me.Controls.Add(Me.txtIPGCPOINT2)
        Me.Controls.Add(Me.txtIPGCPOINT1)
        Me.Controls.Add(Me.txtIPOYAKI4)
        Me.Controls.Add(Me.txtIPOYAKI3)
        Me.Controls.Add(Me.txtIPOYAKI2)
        Me.Controls.Add(Me.txtIPOYAKI1)
        Me.Controls.Add(Me.lblTitle02)
        Me.Controls.Add(Me.lblTitle01)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGCPOINTSET"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GCPOINT設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GrpKotei.ResumeLayout(False)
        Me.GrpKotei.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle01 As System.Windows.Forms.Label
    Friend WithEvents lblTitle02 As System.Windows.Forms.Label
    Friend WithEvents txtIPOYAKI1 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPOYAKI2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPOYAKI3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPOYAKI4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPGCPOINT1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbKotei As System.Windows.Forms.RadioButton
    Friend WithEvents rbDHCP As System.Windows.Forms.RadioButton
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnSetStart As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtEQUIPTNO As System.Windows.Forms.TextBox
    Friend WithEvents lblEQUIPTNO As System.Windows.Forms.Label
    Friend WithEvents txtUSERNO As System.Windows.Forms.TextBox
    Friend WithEvents lblUSRNo As System.Windows.Forms.Label
    Friend WithEvents txtIPDNS4 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS3 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle03 As System.Windows.Forms.Label
    Friend WithEvents BtnKakunin As System.Windows.Forms.Button
    Friend WithEvents GrpKotei As System.Windows.Forms.GroupBox
    Friend WithEvents txtKOTEIIP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtKOTEIIP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtKOTEIIP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtKOTEIIP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle04 As System.Windows.Forms.Label
    Friend WithEvents txtGATEWAY4 As System.Windows.Forms.TextBox
    Friend WithEvents txtGATEWAY3 As System.Windows.Forms.TextBox
    Friend WithEvents txtGATEWAY2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGATEWAY1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle06 As System.Windows.Forms.Label
    Friend WithEvents txtSUBNET4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSUBNET3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSUBNET2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSUBNET1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle05 As System.Windows.Forms.Label
    Friend WithEvents txtUPLOADSRV As System.Windows.Forms.TextBox
    Friend WithEvents lblUPLOADSRV As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdURL_TEST As System.Windows.Forms.RadioButton
    Friend WithEvents rdURL_BEMS As System.Windows.Forms.RadioButton
    Friend WithEvents txtIPDNS24 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS23 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS22 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS21 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle07 As System.Windows.Forms.Label
    Friend WithEvents rdURL_TEST2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle08 As System.Windows.Forms.Label
    Friend WithEvents txtIPDNS34 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS33 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS32 As System.Windows.Forms.TextBox
    Friend WithEvents txtIPDNS31 As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle09 As System.Windows.Forms.Label

End Class
