' Checks that a network device is reachable and that a file-transfer session to it works, using a
' four-part address and a host key typed into this form. The form loads the saved address parts
' and host key from shared globals. It pings the address built from the boxes. Only after a
' successful ping does it write the values back to those globals. It then runs the INI, script and
' transfer steps in order, and waits for a downloaded file to confirm the connection. A progress
' popup stays open for the whole check.
Option Explicit On

Public Class FrmGCointIP
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '----------------------------------------------------------------------------------
        Call KSPWrite_Master_Log(3, Me.btnClose.Text & "ボタンが押されました。")
        Me.Close()  '閉じる
    End Sub
    Private Sub btnCheckIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckIP.Click
        '----------------------------------------------------------------------------------
        Dim wi_i As Integer
        ' The address is built from the raw box text with no validation; a bad value surfaces as
        ' an exception from the ping, handled by the Catch below.
        Dim ws_IPAdress As String = FormIP()  'IPアドレスの生成
        Dim wi_p As Integer = 0
        wi_i = 0

        Dim fr_pop As FrmPop

        Dim ws_File As String = ""
        Call KSPWrite_Master_Log(3, btnCheckIP.Text & "ボタンが押されました。") '//090924

        fr_pop = New FrmPop
        fr_pop.P_Title = "接続確認"
        fr_pop.P_Message1 = ws_IPAdress & "の接続確認を行います。"
        fr_pop.P_Message2 = "少々お待ちください。"
        ' Show, not ShowDialog, lets the check continue while the popup displays status text that
        ' later steps update.
        fr_pop.Show()
        Try
            If My.Computer.Network.Ping(ws_IPAdress) = True Then
                fr_pop.P_Message2 = "IPアドレスを発見しました"

                Call KSPWrite_Master_Log(3, "IP[" & ws_IPAdress & "]の存在を確認しました")

                ' Val turns non-numeric text into 0, so a blank box stores 0. The globals change
                ' only on this success path, so a failed ping keeps the earlier saved values.
                G_GCpointIp(0) = CInt(Val(txtIPGCPOINT1.Text))
                G_GCpointIp(1) = CInt(Val(txtIPGCPOINT2.Text))
                G_GCpointIp(2) = CInt(Val(txtIPGCPOINT3.Text))
                G_GCpointIp(3) = CInt(Val(txtIPGCPOINT4.Text))

                G_OptHostKey = txtHOSTKEY.Text

                Call DoSetIniFileSCP() 'INIファイルの生成
                fr_pop.P_Message2 = "スクリプトファイル作成します"

                If DoMakeSCTXTGet() < 0 Then
                    MsgBox(G_Message)
                    Exit Sub
                End If
                ' Removes the previous log so that any log offered to the user afterwards comes
                ' from this run.
                If System.IO.File.Exists(System.IO.Path.Combine(G_MyPath, G_SCLogName)) = True Then
                    System.IO.File.Delete(System.IO.Path.Combine(G_MyPath, G_SCLogName))
                End If

                fr_pop.P_Message2 = "接続プログラムを実行中です"
                wi_p = DoExecWinSCP()
                ' A negative result means the step failed and G_Message holds the reason; a
                ' positive result means waiting for the download is needed.
                If wi_p < 0 Then
                    MsgBox(G_Message)
                    Exit Sub
                End If
                ws_File = System.IO.Path.Combine(G_MyPath, G_TmTxtName)

                fr_pop.P_Message2 = "接続情報のダウンロード待ち中です"
                If wi_p > 0 Then
                    ' Runs G_SCP_DELAY+1 passes and delays only while the file is missing. For
                    ' example, G_SCP_DELAY=10 waits at most 11 delays; once the file appears, the
                    ' remaining passes do nothing.
                    For wi_i = 0 To G_SCP_DELAY
                        If System.IO.File.Exists(ws_File) = False Then
                            Call KSPDelay(1)
                        End If
                    Next
                End If
                ' A missing file after the wait counts as a failed connection even though the ping
                ' succeeded.
                If System.IO.File.Exists(ws_File) = False Then
                    G_Message = "IP:[" & ws_IPAdress & "]を見つけることができましたが、"
                    G_Message = G_Message & "GCポイントの接続確認が取れませんでした。" & vbCrLf
                    G_Message = G_Message & "ログファイルを確認頂き、ホスト鍵が表示してあればコピーして、ホスト鍵の入力欄に貼り付けてください" & vbCrLf
                    G_Message = G_Message & "ログファイル：[" & System.IO.Path.Combine(G_MyPath, G_SCLogName) & "]" & vbCrLf
                    G_Message = G_Message & "ログファイルをNOTEPADで開きますか？" & vbCrLf

                    Dim wi_Ans As MsgBoxResult
                    wi_Ans = MsgBox(G_Message, MsgBoxStyle.YesNo, Me.Text)
                    If wi_Ans = MsgBoxResult.Yes Then
                        DoExecNOTEPAD(System.IO.Path.Combine(G_MyPath, G_SCLogName))
                    End If
                    Call KSPWrite_Master_Log(3, "TMPファイル[" & ws_File & "]を確認出来ませんでした。")
                    Exit Sub
                End If

                Call KSPWrite_Master_Log(3, "GCPOINT[" & ws_IPAdress & "]を確認しました")
                ' Setting DialogResult on a form shown modally closes it and reports success to
                ' the caller.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Exit Sub
            Else
                MsgBox(ws_IPAdress & "は見つけることができませんでした。")
                Call KSPWrite_Master_Log(3, ws_IPAdress & "は見つけることができませんでした。")
            End If
        Catch ex As Exception
            Call KSPWrite_Master_Log(3, ex.Message)
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, including the early Exit Sub returns, so the popup never stays
            ' open.
            fr_pop.Close()
            fr_pop.Dispose()
        End Try

    End Sub
    Private Function FormIP() As String
        '----------------------------------------------------------------------------------
        Dim ws_IPAdress As String = ""

        ws_IPAdress = ws_IPAdress & txtIPGCPOINT1.Text & "."
        ws_IPAdress = ws_IPAdress & txtIPGCPOINT2.Text & "."
        ws_IPAdress = ws_IPAdress & txtIPGCPOINT3.Text & "."
        ws_IPAdress = ws_IPAdress & txtIPGCPOINT4.Text

        Return (ws_IPAdress)
    End Function

    Private Sub FrmGCointIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------------------
        txtIPGCPOINT1.Text = G_GCpointIp(0).ToString("0")
        txtIPGCPOINT2.Text = G_GCpointIp(1).ToString("0")
        txtIPGCPOINT3.Text = G_GCpointIp(2).ToString("0")
        txtIPGCPOINT4.Text = G_GCpointIp(3).ToString("0")

        txtHOSTKEY.Text = G_OptHostKey
    End Sub
End Class
