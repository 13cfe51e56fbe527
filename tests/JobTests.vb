Imports System.Windows.Forms
Imports Xunit

''' <summary>One test for each job of the program, through its windows as a user works them.</summary>
Public Class JobTests
    ''' <summary>
    ''' Showing the main window opens the address dialog modally while it loads. The Answer callback
    ''' reads the dialog while it waits and then closes it.
    ''' </summary>
    <Fact>
    Sub StartShowsTheAddressDialogFilledFromSystemIni()
        Prepare("[IP]" & vbCrLf & "IP_GCPOINT=10.1.2.3" & vbCrLf & "[SCP]" & vbCrLf & "SSHRSA=ssh-ed25519 255 KEY" & vbCrLf)
        Dim Shown As String = ""
        StartMainWindow(
            Sub(Window)
                Dim Dialog As FrmGCointIP = DirectCast(Window, FrmGCointIP)
                Shown = String.Join(".", Dialog.txtIPGCPOINT1.Text, Dialog.txtIPGCPOINT2.Text, Dialog.txtIPGCPOINT3.Text, Dialog.txtIPGCPOINT4.Text) & " " & Dialog.txtHOSTKEY.Text
                Dialog.btnClose.PerformClick()
            End Sub)

        Assert.Equal("10.1.2.3 ssh-ed25519 255 KEY", Shown)
        ' Main-1.log is the first generation of the main log.
        Assert.Contains("プログラム開始", Text("Main-1.log"))
    End Sub

    <Fact>
    Sub DeviceCheckFetchesTheStatusAndOpensTheMainWindow()
        Prepare("[IP]" & vbCrLf & "IP_GCPOINT=10.1.2.3" & vbCrLf & "[USER]" & vbCrLf & "USERNO=305" & vbCrLf)
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        Try
            Assert.True(Main.Visible)
            Assert.Equal("305", Main.txtUSERNO.Text)
            Assert.Equal("初期化処理を行いました", Main.lblMsg.Text)
            ' The status file fetched into the program folder must equal the device's copy.
            Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(Device, "TMP.TXT")), Text("TMP.TXT"))
            Assert.Contains("IP_GCPOINT=127.0.0.1", Text("SYSTEM.INI"))
            ' An empty host-key box still writes an SSHRSA entry.
            Assert.Contains("SSHRSA=", Text("SYSTEM.INI"))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Sub DeviceCheckWithTheWrongHostKeyOffersTheLogThatShowsTheDevicesKey()
        Prepare()
        IO.File.WriteAllText(IO.Path.Combine(Devices, "127.0.0.1", "hostkey"), "ssh-ed25519 255 DEVICEKEY")
        Dim Message As String = ""
        Dim Main As frmGCPOINTSET = StartMainWindow(
            Sub(Window)
                ' The dialog is answered first. The message box raised by the failed check opens
                ' inside CheckDevice and is answered by a nested Idle pass while the dialog's
                ' answer is still running.
                If TypeOf Window Is FrmGCointIP Then
                    CheckDevice(DirectCast(Window, FrmGCointIP), "127.0.0.1", "ssh-ed25519 255 OTHERKEY")
                    DirectCast(Window, FrmGCointIP).btnClose.PerformClick()
                Else
                    Message = G_Message
                    ' No declines opening the log in Notepad.
                    Window.DialogResult = DialogResult.No
                End If
            End Sub)

        Assert.False(Main.Visible)
        Assert.Contains("ログファイルをNOTEPADで開きますか？", Message)
        Assert.Contains(IO.Path.Combine(Folder, "SCPLOG.TXT"), Message)
        Assert.Contains("ssh-ed25519 255 DEVICEKEY", Text("SCPLOG.TXT"))
        ' The failed check fetched nothing, yet the key typed into the dialog was still saved.
        Assert.False(IO.File.Exists(IO.Path.Combine(Folder, "TMP.TXT")))
        Assert.Contains("SSHRSA=ssh-ed25519 255 OTHERKEY", Text("SYSTEM.INI"))
    End Sub

    <Fact>
    Sub CloseInTheAddressDialogEndsTheProgram()
        Prepare()
        Dim Main As frmGCPOINTSET = StartMainWindow(Sub(Window) DirectCast(Window, FrmGCointIP).btnClose.PerformClick())

        Assert.False(Main.Visible)
        ' The end record must sit on the line right after the close record.
        Assert.Matches("閉じるボタンが押されました。\r?\n.*プログラム終了", Text("Main-1.log"))
    End Sub

    <Fact>
    Sub FixedIpEnablesItsGroupAndDhcpDisablesIt()
        Prepare()
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        Try
            ' Clicking DHCP, then fixed, then DHCP again checks both directions of the toggle.
            Main.rbDHCP.PerformClick()
            Assert.False(Main.GrpKotei.Enabled)
            Main.rbKotei.PerformClick()
            Assert.True(Main.GrpKotei.Enabled)
            Main.rbDHCP.PerformClick()
            Assert.False(Main.GrpKotei.Enabled)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Sub EachDestinationShowsItsUrl()
        Prepare("[IP]" & vbCrLf & "IP_GCPOINT=127.0.0.1" & vbCrLf & "[URL]" & vbCrLf & "URL_UPDATE=http://bems.test/" & vbCrLf & "URL_TESTSERVER=http://test.test/" & vbCrLf)
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        Try
            Main.rdURL_TEST.PerformClick()
            Assert.Equal("http://test.test/", Main.txtUPLOADSRV.Text)
            Main.rdURL_TEST2.PerformClick()
            ' This destination shows G_B2UpURL3 rather than a value from SYSTEM.INI.
            Assert.Equal(G_B2UpURL3, Main.txtUPLOADSRV.Text)
            Main.rdURL_BEMS.PerformClick()
            Assert.Equal("http://bems.test/", Main.txtUPLOADSRV.Text)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Sub SendPutsTheEightFilesOnTheDevice()
        Prepare()
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        Try
            ' Fixed IP is chosen so that INET.TXT gets the static block with 192.168.1.50.
            Main.rbKotei.PerformClick()
            Main.txtUSERNO.Text = "42"
            Main.txtEQUIPTNO.Text = "7"
            Main.txtKOTEIIP1.Text = "192"
            Main.txtKOTEIIP2.Text = "168"
            Main.txtKOTEIIP3.Text = "1"
            Main.txtKOTEIIP4.Text = "50"
            Main.btnSetStart.PerformClick()

            Assert.Equal("ファイル送信処理を終了しました、処理終了", Main.lblMsg.Text)
            For Each Name As String In {"B1IN", "B2IN", "TGLM", "WRK1", "WRK2", "TRIG", "DNET", "INET"}
                ' Each file on the device must equal the copy written in the program folder.
                Assert.Equal(Text(Name & ".TXT"), IO.File.ReadAllText(IO.Path.Combine(Device, Name & ".TXT")))
            Next
            Assert.StartsWith("42,7,", IO.File.ReadAllText(IO.Path.Combine(Device, "B1IN.TXT")))
            Assert.Contains("iface eth0 inet static" & vbLf & "address 192.168.1.50" & vbLf, IO.File.ReadAllText(IO.Path.Combine(Device, "INET.TXT")))
            Assert.Contains("IP_KOTEI=192.168.1.50", Text("SYSTEM.INI"))
            Assert.Contains("USERNO=42", Text("SYSTEM.INI"))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Sub SendStopsAtABlankOrOutOfRangeBox()
        Prepare()
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        Try
            ' Each click stops at the first bad box and leaves its message. One box is corrected
            ' before the next is broken, so each message comes from a single fault.
            Main.txtUSERNO.Text = " "
            Main.btnSetStart.PerformClick()
            Assert.Equal("USER No.を入力してください", Main.lblMsg.Text)

            Main.txtUSERNO.Text = "42"
            ' 256 is one past the highest octet value.
            Main.txtIPDNS21.Text = "256"
            Main.btnSetStart.PerformClick()
            Assert.Equal("DNSアドレス2へは0～255の範囲で入力してください", Main.lblMsg.Text)

            Main.txtIPDNS21.Text = "0"
            ' A delay that is not a number gets no message of its own; the send ends in the
            ' general error message instead.
            Main.txtDelay.Text = "x"
            Main.btnSetStart.PerformClick()
            Assert.StartsWith("ファイル送信処理エラー:", Main.lblMsg.Text)

            Main.txtDelay.Text = "35"
            Main.rbKotei.PerformClick()
            Main.txtGATEWAY1.Text = ""
            Main.btnSetStart.PerformClick()
            Assert.Equal("ゲートウェイを入力してください", Main.lblMsg.Text)

            ' None of the four attempts put a file on the device.
            Assert.False(IO.File.Exists(IO.Path.Combine(Device, "B1IN.TXT")))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Sub LinkCheckMailsTheDevicesStatus()
        Prepare()
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        Try
            ' Rewriting the device's status after start shows that the link check fetches it
            ' afresh.
            IO.File.WriteAllText(IO.Path.Combine(Device, "TMP.TXT"), "STATUS AFTER START")
            Main.BtnKakunin.PerformClick()

            ' MailSend.exe writes one .eml file per mail into outbox beside itself, here the
            ' program folder. The body is the status text after the subject line.
            Dim Mails() As String = IO.Directory.GetFiles(IO.Path.Combine(Folder, "outbox"))
            Assert.Single(Mails)
            Assert.EndsWith("STATUS AFTER START", IO.File.ReadAllText(Mails(0)))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Sub CloseInTheMainWindowEndsTheProgram()
        Prepare()
        Dim Main As frmGCPOINTSET = OpenMainWindow()
        ' Cancel in the main window ends the program just as Close in the dialog does, leaving the
        ' same two log records.
        Main.btnCancel.PerformClick()

        Assert.False(Main.Visible)
        Assert.Matches("閉じるボタンが押されました。\r?\n.*プログラム終了", Text("Main-1.log"))
    End Sub
End Class
