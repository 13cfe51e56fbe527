' Form that shows the network and device settings kept in shared G_ globals, validates the user's
' edits, writes them back and drives the transfer to and from a GC point device. On load it runs
' ModGCPOINT.Init and shows the FrmGCointIP dialog, then DoInit copies the globals into the text
' boxes. The send button runs DoGetFormData, DoMakeDataFile and DoSendToGcPoint in that order, and
' the check button runs DoGetFormData then DoGetToGcPoint. Each step returns a negative value on
' failure, and the chain stops there with G_Message shown on lblMsg. Values pass between the steps
' through the shared globals.
Imports System.IO

Public Class frmGCPOINTSET

    ''' <summary>
    ''' Writes the end-of-program log entry, the counterpart of the start entry written in Load,
    ''' whichever way the form is closed.
    ''' </summary>
    Private Sub frmGCPOINTSET_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'プログラム終了
        KSPWrite_Master_Log(3, "プログラム終了")
    End Sub

    ''' <summary>
    ''' Order matters here: Init runs before anything reads the globals, and DoInit runs last so the
    ''' controls show the values as Init and the dialog left them.
    ''' </summary>
    Private Sub frmGCPOINTSET_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '初期処理
        ModGCPOINT.Init()

        'プログラム開始
        KSPWrite_Master_Log(3, "プログラム開始")

        ''旧GCポイントＩＰアドレス
        Dim iFrm As FrmGCointIP
        iFrm = New FrmGCointIP
        ' A result of OK only logs, and any other result asks the form to close. DoInit and the
        ' message display below still run in both cases, because Close returns to this handler.
        If iFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'フォーム初期化
            KSPWrite_Master_Log(3, "フォーム初期化")

        Else
            Me.Close()
        End If


        'フォーム初期処理
        DoInit()

        'メッセージ表示
        lblMsg.Text = ModGCPOINT.G_Message

    End Sub

    ''' <summary>
    ''' Logs the button's caption with a fixed suffix, then closes the form, which raises FormClosed
    ''' and its end-of-program log entry.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        'ログに書き込み
        KSPWrite_Master_Log(3, btnCancel.Text & "ボタンが押されました。")

        Me.Close()

    End Sub

    ''' <summary>
    ''' Send flow: validate and store the form values, build the data files, then transfer them. A
    ''' stage runs only if the previous one returned 0 or more, and on a negative result the label
    ''' shows G_Message as that stage left it.
    ''' </summary>
    Private Sub btnSetStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetStart.Click

        Dim iRet As Integer

        'ログに書き込み
        KSPWrite_Master_Log(3, btnSetStart.Text & "ボタンが押されました。")

        ' Show is modeless and returns at once, so the popup stays visible while this handler
        ' carries on with the work on the UI thread.
        Dim iFrm As FrmPop
        iFrm = New FrmPop

        iFrm.P_Title = "送信処理"
        iFrm.P_Message1 = "送信処理を行います。"
        iFrm.P_Message2 = "少々お待ちください。"
        iFrm.Show()

        Try

            ' Cleared first, so after a failing stage the label does not show the text left by
            ' DoInit or by an earlier click.
            ModGCPOINT.G_Message = ""
            lblMsg.Text = "処理開始、フォームデータの読込を行います。"
            ' The handler keeps the message loop busy until it ends, so Refresh is what makes each
            ' status text paint before the next stage starts.
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)

            'フォームデータの読込を行う
            iRet = DoGetFormData()

            'エラーの場合は処理を終了する
            If iRet < 0 Then
                lblMsg.Text = ModGCPOINT.G_Message
                Exit Sub
            End If

            lblMsg.Text = "フォームデータの読込を終了しました、ファイル作成処理を行います"
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)


            'ファイル作成処理
            iRet = DoMakeDataFile()

            'エラーの場合は処理を終了する
            If iRet < 0 Then
                lblMsg.Text = ModGCPOINT.G_Message
                Exit Sub
            End If

            lblMsg.Text = "ファイル作成処理を終了しました、送信を行います"
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)

            'GCポイントへ送信処理
            iRet = DoSendToGcPoint()

            'エラーの場合は処理を終了する
            If iRet < 0 Then
                lblMsg.Text = ModGCPOINT.G_Message
                Exit Sub
            End If

            lblMsg.Text = "ファイル送信処理を終了しました、処理終了"
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)

        Catch ex As Exception

            'ログ書込
            KSPWrite_Master_Log(3, "ファイル送信処理エラー:" & ex.Message)
            ' Unlike the check button's handler, an exception here is shown on the label as well
            ' as logged.
            lblMsg.Text = "ファイル送信処理エラー:" & ex.Message

        Finally

            ' Reached on success, on each early Exit Sub and after an exception, so the popup is
            ' always closed.
            iFrm.Close()
            iFrm.Dispose()


        End Try

    End Sub

    ''' <summary>
    ''' Copies the shared settings into the controls. Each IP address is held as four integer
    ''' octets, one per text box, and ToString("0") prints each as a plain whole number. Setting
    ''' rdURL_BEMS checked raises its handler only if it was not already checked, so the upload box
    ''' is also set explicitly afterwards.
    ''' </summary>
    Private Sub DoInit()

        '固定、DHCP区分
        If G_DHCP_Mode = 0 Then
            ' G_DHCP_Mode 0 means DHCP, and any other value selects fixed addressing. Checking a
            ' radio also raises its CheckedChanged handler, which sets GrpKotei.Enabled the same
            ' way.
            rbDHCP.Checked = True
            GrpKotei.Enabled = False
        Else
            rbKotei.Checked = True
            GrpKotei.Enabled = True
        End If

        '接続先
        rdURL_BEMS.Checked = True

        'USERNO
        txtUSERNO.Text = G_UserNo.ToString("0")

        '端末NO
        txtEQUIPTNO.Text = G_EquipNo.ToString("0")

        '親機IPアドレス
        txtIPOYAKI1.Text = G_OyakiIp(0).ToString("0")
        txtIPOYAKI2.Text = G_OyakiIp(1).ToString("0")
        txtIPOYAKI3.Text = G_OyakiIp(2).ToString("0")
        txtIPOYAKI4.Text = G_OyakiIp(3).ToString("0")

        '対象GCPOINT IPアドレス
        txtIPGCPOINT1.Text = G_GCpointIp(0).ToString("0")
        txtIPGCPOINT2.Text = G_GCpointIp(1).ToString("0")
        txtIPGCPOINT3.Text = G_GCpointIp(2).ToString("0")
        txtIPGCPOINT4.Text = G_GCpointIp(3).ToString("0")

        'DNSアドレス
        txtIPDNS1.Text = G_DNSIp(0).ToString("0")
        txtIPDNS2.Text = G_DNSIp(1).ToString("0")
        txtIPDNS3.Text = G_DNSIp(2).ToString("0")
        txtIPDNS4.Text = G_DNSIp(3).ToString("0")

        '固定IPアドレス
        txtKOTEIIP1.Text = G_GKoteiAD(0).ToString("0")
        txtKOTEIIP2.Text = G_GKoteiAD(1).ToString("0")
        txtKOTEIIP3.Text = G_GKoteiAD(2).ToString("0")
        txtKOTEIIP4.Text = G_GKoteiAD(3).ToString("0")

        'サブネットマスク
        txtSUBNET1.Text = G_GKoteiNM(0).ToString("0")
        txtSUBNET2.Text = G_GKoteiNM(1).ToString("0")
        txtSUBNET3.Text = G_GKoteiNM(2).ToString("0")
        txtSUBNET4.Text = G_GKoteiNM(3).ToString("0")

        'ゲートウェイ
        txtGATEWAY1.Text = G_GKoteiGW(0).ToString("0")
        txtGATEWAY2.Text = G_GKoteiGW(1).ToString("0")
        txtGATEWAY3.Text = G_GKoteiGW(2).ToString("0")
        txtGATEWAY4.Text = G_GKoteiGW(3).ToString("0")

        'DNSアドレス
        txtIPDNS21.Text = G_DNSIp2(0).ToString("0")
        txtIPDNS22.Text = G_DNSIp2(1).ToString("0")
        txtIPDNS23.Text = G_DNSIp2(2).ToString("0")
        txtIPDNS24.Text = G_DNSIp2(3).ToString("0")

        'DNSアドレス
        txtIPDNS31.Text = G_DNSIp3(0).ToString("0")
        txtIPDNS32.Text = G_DNSIp3(1).ToString("0")
        txtIPDNS33.Text = G_DNSIp3(2).ToString("0")
        txtIPDNS34.Text = G_DNSIp3(3).ToString("0")

        '遅延時間
        txtDelay.Text = CStr(G_P35_DELAY)

        '設定先サーバ
        txtUPLOADSRV.Text = G_B2UpURL

        ' DoInit always leaves this message, and Load shows it. G_MyPath, set next, is the folder
        ' that DoGetToGcPoint combines with G_TmTxtName.
        G_Message = "初期化処理を行いました"

        'Exeのパスを取得
        G_MyPath = My.Application.Info.DirectoryPath

    End Sub

    ''' <summary>
    ''' Checks every field in screen order and returns -1 at the first failure, passing the field's
    ''' label text and G_Message to DoBlankCheck and DoHaniCheck. On success it copies the values
    ''' into the globals, derives the fixed network and broadcast octets, writes the ini data and
    ''' returns 0. Numbers are read with Val, which takes the leading numeric part and gives 0 when
    ''' there is none, then CInt, which rounds: "12ab" becomes 12 and "2.5" becomes 2.
    ''' </summary>
    Private Function DoGetFormData() As Integer

        '固定、DHCP区分
        If rbKotei.Checked = True Then
            ' The mode is stored before any check, so it changes even when validation fails later.
            G_DHCP_Mode = 1
        Else
            G_DHCP_Mode = 0
        End If

        'USERNO
        If DoBlankCheck(txtUSERNO.Text, lblUSRNo.Text, G_Message) < 0 Then
            Return -1
        End If
        ' Ranges: user number 1 to 9999, equipment number 1 to 999, and every address octet 0 to
        ' 255.
        If DoHaniCheck(CInt(Val(txtUSERNO.Text)), lblUSRNo.Text, 1, 9999, G_Message) < 0 Then
            Return -1
        End If

        '端末NO
        If DoBlankCheck(txtEQUIPTNO.Text, lblEQUIPTNO.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtEQUIPTNO.Text)), lblEQUIPTNO.Text, 1, 999, G_Message) < 0 Then
            Return -1
        End If

        '親機IPアドレス
        If DoBlankCheck(txtIPOYAKI1.Text, lblTitle01.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPOYAKI2.Text, lblTitle01.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPOYAKI3.Text, lblTitle01.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPOYAKI4.Text, lblTitle01.Text, G_Message) < 0 Then
            Return -1
        End If

        ' All four octets are blank-checked before any is range-checked, so an empty box is
        ' reported ahead of an out-of-range one, even when the empty box comes later.
        If DoHaniCheck(CInt(Val(txtIPOYAKI1.Text)), lblTitle01.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPOYAKI2.Text)), lblTitle01.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPOYAKI3.Text)), lblTitle01.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPOYAKI4.Text)), lblTitle01.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If


        '対象GCPOINT IPアドレス
        If DoBlankCheck(txtIPGCPOINT1.Text, lblTitle02.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPGCPOINT2.Text, lblTitle02.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPGCPOINT3.Text, lblTitle02.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPGCPOINT4.Text, lblTitle02.Text, G_Message) < 0 Then
            Return -1
        End If

        If DoHaniCheck(CInt(Val(txtIPGCPOINT1.Text)), lblTitle02.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPGCPOINT2.Text)), lblTitle02.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPGCPOINT3.Text)), lblTitle02.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPGCPOINT4.Text)), lblTitle02.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If

        '1DNSアドレス
        If DoBlankCheck(txtIPDNS1.Text, lblTitle03.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS2.Text, lblTitle03.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS3.Text, lblTitle03.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS4.Text, lblTitle03.Text, G_Message) < 0 Then
            Return -1
        End If

        If DoHaniCheck(CInt(Val(txtIPDNS1.Text)), lblTitle03.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS2.Text)), lblTitle03.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS3.Text)), lblTitle03.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS4.Text)), lblTitle03.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If


        '2DNSアドレス
        If DoBlankCheck(txtIPDNS21.Text, lblTitle07.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS22.Text, lblTitle07.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS23.Text, lblTitle07.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS24.Text, lblTitle07.Text, G_Message) < 0 Then
            Return -1
        End If

        If DoHaniCheck(CInt(Val(txtIPDNS21.Text)), lblTitle07.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS22.Text)), lblTitle07.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS23.Text)), lblTitle07.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS24.Text)), lblTitle07.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If

        '3DNSアドレス
        If DoBlankCheck(txtIPDNS31.Text, lblTitle09.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS32.Text, lblTitle09.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS33.Text, lblTitle09.Text, G_Message) < 0 Then
            Return -1
        End If
        If DoBlankCheck(txtIPDNS34.Text, lblTitle09.Text, G_Message) < 0 Then
            Return -1
        End If

        If DoHaniCheck(CInt(Val(txtIPDNS31.Text)), lblTitle09.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS32.Text)), lblTitle09.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS33.Text)), lblTitle09.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If
        If DoHaniCheck(CInt(Val(txtIPDNS34.Text)), lblTitle09.Text, 0, 255, G_Message) < 0 Then
            Return -1
        End If

        '遅延時間
        If DoBlankCheck(txtDelay.Text, lblTitle08.Text, G_Message) < 0 Then
            Return -1
        End If
        '設定先サーバ
        If DoBlankCheck(txtUPLOADSRV.Text, lblUPLOADSRV.Text, G_Message) < 0 Then
            Return -1
        End If

        ' Delay and upload server get only a blank check. The common values are committed here
        ' before the fixed-address fields are checked, so a fixed-address error below leaves them
        ' updated but writes no ini data. The delay is converted with CInt on the raw text rather
        ' than with Val, so non-numeric text throws InvalidCastException, which reaches the
        ' calling button's Catch.
        G_UserNo = CInt(Val(txtUSERNO.Text))

        '親機IPアドレス
        G_EquipNo = CInt(Val(txtEQUIPTNO.Text))
        G_OyakiIp(0) = CInt(Val(txtIPOYAKI1.Text))
        G_OyakiIp(1) = CInt(Val(txtIPOYAKI2.Text))
        G_OyakiIp(2) = CInt(Val(txtIPOYAKI3.Text))
        G_OyakiIp(3) = CInt(Val(txtIPOYAKI4.Text))

        '対象GCPOINT IPアドレス
        G_GCpointIp(0) = CInt(Val(txtIPGCPOINT1.Text))
        G_GCpointIp(1) = CInt(Val(txtIPGCPOINT2.Text))
        G_GCpointIp(2) = CInt(Val(txtIPGCPOINT3.Text))
        G_GCpointIp(3) = CInt(Val(txtIPGCPOINT4.Text))

        'ＤＮＳアドレス
        G_DNSIp(0) = CInt(Val(txtIPDNS1.Text))
        G_DNSIp(1) = CInt(Val(txtIPDNS2.Text))
        G_DNSIp(2) = CInt(Val(txtIPDNS3.Text))
        G_DNSIp(3) = CInt(Val(txtIPDNS4.Text))

        'ＤＮＳアドレス2
        G_DNSIp2(0) = CInt(Val(txtIPDNS21.Text))
        G_DNSIp2(1) = CInt(Val(txtIPDNS22.Text))
        G_DNSIp2(2) = CInt(Val(txtIPDNS23.Text))
        G_DNSIp2(3) = CInt(Val(txtIPDNS24.Text))

        'ＤＮＳアドレス3
        G_DNSIp3(0) = CInt(Val(txtIPDNS31.Text))
        G_DNSIp3(1) = CInt(Val(txtIPDNS32.Text))
        G_DNSIp3(2) = CInt(Val(txtIPDNS33.Text))
        G_DNSIp3(3) = CInt(Val(txtIPDNS34.Text))

        '遅延時間
        G_P35_DELAY = CInt(txtDelay.Text)

        '送信先URL
        G_B2UpURL = txtUPLOADSRV.Text

        'データファイルに書き込み
        If G_DHCP_Mode = 1 Then
            ' Address, mask and gateway are checked and stored only in fixed mode. In DHCP mode
            ' their globals, and the derived network and broadcast octets, keep their previous
            ' values.
            If DoBlankCheck(txtKOTEIIP1.Text, lblTitle04.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtKOTEIIP2.Text, lblTitle04.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtKOTEIIP3.Text, lblTitle04.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtKOTEIIP4.Text, lblTitle04.Text, G_Message) < 0 Then
                Return -1
            End If

            If DoHaniCheck(CInt(Val(txtKOTEIIP1.Text)), lblTitle04.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtKOTEIIP2.Text)), lblTitle04.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtKOTEIIP3.Text)), lblTitle04.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtKOTEIIP4.Text)), lblTitle04.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If

            'サブネットマスク
            If DoBlankCheck(txtSUBNET1.Text, lblTitle05.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtSUBNET2.Text, lblTitle05.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtSUBNET3.Text, lblTitle05.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtSUBNET4.Text, lblTitle05.Text, G_Message) < 0 Then
                Return -1
            End If

            If DoHaniCheck(CInt(Val(txtSUBNET1.Text)), lblTitle05.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtSUBNET2.Text)), lblTitle05.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtSUBNET3.Text)), lblTitle05.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtSUBNET4.Text)), lblTitle05.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If


            'ゲートウェイ
            If DoBlankCheck(txtGATEWAY1.Text, lblTitle06.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtGATEWAY2.Text, lblTitle06.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtGATEWAY3.Text, lblTitle06.Text, G_Message) < 0 Then
                Return -1
            End If
            If DoBlankCheck(txtGATEWAY4.Text, lblTitle06.Text, G_Message) < 0 Then
                Return -1
            End If

            If DoHaniCheck(CInt(Val(txtGATEWAY1.Text)), lblTitle06.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtGATEWAY2.Text)), lblTitle06.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtGATEWAY3.Text)), lblTitle06.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If
            If DoHaniCheck(CInt(Val(txtGATEWAY4.Text)), lblTitle06.Text, 0, 255, G_Message) < 0 Then
                Return -1
            End If

            '固定IPアドレス
            G_GKoteiAD(0) = CInt(Val(txtKOTEIIP1.Text))
            G_GKoteiAD(1) = CInt(Val(txtKOTEIIP2.Text))
            G_GKoteiAD(2) = CInt(Val(txtKOTEIIP3.Text))
            G_GKoteiAD(3) = CInt(Val(txtKOTEIIP4.Text))

            'サブネットマスク
            G_GKoteiNM(0) = CInt(Val(txtSUBNET1.Text))
            G_GKoteiNM(1) = CInt(Val(txtSUBNET2.Text))
            G_GKoteiNM(2) = CInt(Val(txtSUBNET3.Text))
            G_GKoteiNM(3) = CInt(Val(txtSUBNET4.Text))

            'ゲートウェイ
            G_GKoteiGW(0) = CInt(Val(txtGATEWAY1.Text))
            G_GKoteiGW(1) = CInt(Val(txtGATEWAY2.Text))
            G_GKoteiGW(2) = CInt(Val(txtGATEWAY3.Text))
            G_GKoteiGW(3) = CInt(Val(txtGATEWAY4.Text))

            'ネットワーク
            G_GKoteiNW(0) = G_GKoteiAD(0) And G_GKoteiNM(0)
            G_GKoteiNW(1) = G_GKoteiAD(1) And G_GKoteiNM(1)
            G_GKoteiNW(2) = G_GKoteiAD(2) And G_GKoteiNM(2)
            G_GKoteiNW(3) = G_GKoteiAD(3) And G_GKoteiNM(3)


            'ブロードキャスト
            G_GKoteiBC(0) = G_GKoteiAD(0) Or (255 - G_GKoteiNM(0))
            G_GKoteiBC(1) = G_GKoteiAD(1) Or (255 - G_GKoteiNM(1))
            G_GKoteiBC(2) = G_GKoteiAD(2) Or (255 - G_GKoteiNM(2))
            G_GKoteiBC(3) = G_GKoteiAD(3) Or (255 - G_GKoteiNM(3))

            ' The fixed-address data is written before the common data. Neither writer's result is
            ' checked, so once validation passes this function returns 0.
            DoSetIniFileIP_KOTEI()

        End If

        'データファイルに書き込み
        DoSetIniFileIP()

        Return 0

    End Function


    ''' <summary>
    ''' Builds eight data files in a fixed order and stops at the first builder that returns a
    ''' negative value, so the files after it in the list are not built in that run. Returns 0 only
    ''' when all eight succeed.
    ''' </summary>
    Private Function DoMakeDataFile() As Integer

        'データファイル０１作成
        If DoMakeB1TXT() < 0 Then
            Return -1
        End If
        'データファイル０２作成
        If DoMakeB2TXT() < 0 Then
            Return -1
        End If
        'データファイル０３作成
        If DoMakeTGTXT() < 0 Then
            Return -1
        End If
        'データファイル０４作成
        If DoMakeW1TXT() < 0 Then
            Return -1
        End If
        'データファイル０５作成
        If DoMakeW2TXT() < 0 Then
            Return -1
        End If
        'データファイル０６作成
        If DoMakeTRTXT() < 0 Then
            Return -1
        End If
        'データファイル０７作成
        If DoMakeDNTXT() < 0 Then
            Return -1
        End If
        'データファイル０８作成
        If DoMakeINTXT() < 0 Then
            Return -1
        End If

        Return 0

    End Function

    ''' <summary>
    ''' The command file is built before WinSCP runs, and WinSCP is not started if building it
    ''' fails. Any negative result becomes -1, and every other result becomes 0.
    ''' </summary>
    Private Function DoSendToGcPoint() As Integer

        'コマンドファイル作成
        If DoMakeSCTXT() < 0 Then
            Return -1
        End If

        'コマンドを実行（ＷｉｎＳＣＰ
        If DoExecWinSCP() < 0 Then
            Return -1
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Fetch from the device: writes a get command file, runs WinSCP, waits for G_TmTxtName to
    ''' appear under G_MyPath when WinSCP returned a positive value, then passes that file name to
    ''' DoExecSendMail and returns 0.
    ''' </summary>
    Private Function DoGetToGcPoint() As Integer

        Dim iMisc As Integer = 0
        Dim sFilePath As String = ""
        'コマンドファイル作成
        If DoMakeSCTXTGet() < 0 Then
            Return -1
        End If
        'コマンドを実行（ＷｉｎＳＣＰ
        iMisc = DoExecWinSCP()
        If iMisc < 0 Then
            Return -1
        End If

        'ファイルの存在チェック
        sFilePath = System.IO.Path.Combine(G_MyPath, G_TmTxtName)

        ' Only a positive WinSCP result starts the wait, and with zero the mail step runs at once.
        ' The loop always makes G_SCP_DELAY + 1 passes and keeps going after the file appears,
        ' only skipping KSPDelay from then on: with G_SCP_DELAY = 5 there are at most six
        ' KSPDelay(1) calls.
        If iMisc > 0 Then
            For I As Integer = 0 To G_SCP_DELAY
                If System.IO.File.Exists(sFilePath) = False Then
                    'ディレイを掛ける
                    KSPDelay(1)
                End If
            Next
        End If

        'メール送信
        DoExecSendMail(G_TmTxtName)

        ' DoExecSendMail runs whether or not the file was found, and its result does not change
        ' the 0 returned.
        Return 0

    End Function

    ''' <summary>
    ''' Connection check: the same popup, status updates and validation as the send button, then
    ''' DoGetToGcPoint in place of building and sending the data files. Its Catch only logs, so
    ''' after an exception the label keeps the last status text.
    ''' </summary>
    Private Sub BtnKakunin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKakunin.Click
        'ログに書き込み
        KSPWrite_Master_Log(3, BtnKakunin.Text & "ボタンが押されました。")

        Dim iRet As Integer

        Dim iFrm As FrmPop
        iFrm = New FrmPop

        iFrm.P_Title = "接続確認"
        iFrm.P_Message1 = "接続確認を行います。"
        iFrm.P_Message2 = "少々お待ちください。"
        iFrm.Show()

        Try

            ModGCPOINT.G_Message = ""
            lblMsg.Text = "処理開始、フォームデータの読込を行います。"
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)

            'フォームデータの読込を行う
            iRet = DoGetFormData()

            'エラーの場合は処理を終了する
            If iRet < 0 Then
                lblMsg.Text = ModGCPOINT.G_Message
                Exit Sub
            End If

            lblMsg.Text = "フォームデータの読込を終了しました、ファイル取得処理を行います"
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)


            'GCポイントから読込処理
            iRet = DoGetToGcPoint()

            'エラーの場合は処理を終了する
            If iRet < 0 Then
                lblMsg.Text = ModGCPOINT.G_Message
                Exit Sub
            End If

            ' The success text is the same completion message the send button uses.
            lblMsg.Text = "ファイル送信処理を終了しました、処理終了"
            lblMsg.Refresh()

            'メッセージエリア
            KSPWrite_Master_Log(3, lblMsg.Text)

        Catch ex As Exception

            'ログ書込
            KSPWrite_Master_Log(3, "接続確認エラー:" & ex.Message)

        Finally

            iFrm.Close()
            iFrm.Dispose()


        End Try

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio being set and for the one being cleared. Each of
    ''' rbDHCP and rbKotei therefore acts only when it becomes checked, and together they keep
    ''' GrpKotei enabled in fixed mode only.
    ''' </summary>
    Private Sub rbDHCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDHCP.CheckedChanged
        'DHCPを選択

        If rbDHCP.Checked = True Then
            GrpKotei.Enabled = False
        End If

    End Sub

    Private Sub rbKotei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKotei.CheckedChanged

        If rbKotei.Checked = True Then
            GrpKotei.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' These three handlers do not test Checked, so each one also runs when its radio is cleared.
    ''' Any text typed into the upload box is replaced whenever the selection changes.
    ''' </summary>
    Private Sub rdURL_BEMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdURL_BEMS.CheckedChanged

        txtUPLOADSRV.Text = G_B2UpURL

    End Sub

    Private Sub rdURL_TEST_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdURL_TEST.CheckedChanged

        ' The box text, not the chosen radio, is what DoGetFormData stores in G_B2UpURL. After a
        ' run with this radio selected, G_B2UpURL holds G_B2UpURL2's value, and switching back to
        ' rdURL_BEMS shows that value.
        txtUPLOADSRV.Text = G_B2UpURL2

    End Sub

    Private Sub rdURL_TEST2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdURL_TEST2.CheckedChanged

        ' Same pattern for the third target. After a run with this radio selected, G_B2UpURL holds
        ' G_B2UpURL3's value.
        txtUPLOADSRV.Text = G_B2UpURL3

    End Sub
End Class
