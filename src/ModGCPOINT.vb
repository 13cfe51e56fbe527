' Generates configuration and shell-script files for a networked device from module-wide settings,
' then transfers them to the host at G_GCpointIp by running WinSCP. Init sets the application
' directory, and DoReadIniFile then replaces the field values with entries from SYSTEM.INI. The
' DoSetIniFile methods each write one group of fields back to that file. Each DoMake function
' rebuilds one file in G_MyPath from the fields, and DoMakeSCTXT writes the WinSCP script that
' DoExecWinSCP runs to fetch G_TmTxtName and upload those files. Addresses are held as
' four-integer arrays and converted by DoConvIP and DoConvStringToIP; failures come back as return
' codes with text in G_Message.
Option Strict Off
Option Explicit On

Module ModGCPOINT
    ''' <summary>
    ''' 0 selects the DHCP stanza in DoMakeINTXT; any other value makes it write the static settings
    ''' from the G_GKotei arrays instead.
    ''' </summary>
    Public G_DHCP_Mode As Integer = 0
    Public G_UserNo As Integer = 201
    Public G_EquipNo As Integer = 1

    ''' <summary>
    ''' Each address is a four-element array in dotted order, with index 0 as the first octet.
    ''' DoConvStringToIP overwrites these arrays element by element, so they must keep four
    ''' elements; DoConvIP returns an empty string for shorter ones.
    ''' </summary>
    Public G_OyakiIp() As Integer = {192, 168, 1, 200}
    Public G_GCpointIp() As Integer = {192, 168, 1, 8}
    Public G_DNSIp() As Integer = {192, 168, 1, 1}
    ''' <summary>
    ''' An all-zero DNS entry counts as unused: DoMakeDNTXT and DoGetDNSIPS skip any array that
    ''' formats as 0.0.0.0.
    ''' </summary>
    Public G_DNSIp2() As Integer = {0, 0, 0, 0}
    Public G_DNSIp3() As Integer = {0, 0, 0, 0}
    Public G_GKoteiAD() As Integer = {192, 168, 1, 8}
    Public G_GKoteiNM() As Integer = {255, 255, 255, 0}
    Public G_GKoteiNW() As Integer = {192, 168, 1, 0}
    Public G_GKoteiBC() As Integer = {192, 168, 1, 255}
    Public G_GKoteiGW() As Integer = {192, 168, 1, 1}

    ''' <summary>
    ''' Holds the text of the last failure or status set by the DoMake and DoExec functions. It is
    ''' only ever assigned here and never cleared, so callers should read it right after a nonzero
    ''' return.
    ''' </summary>
    Public G_Message As String = ""

    ''' <summary>
    ''' Sent with the parent address on the B1IN lines and as the second argument to p0911 in WRK1.
    ''' </summary>
    Public G_OyakiPort As Integer = 50000       'ポート

    ''' <summary>
    ''' These values form fields of the B1IN header line; G_B1Flag2 is also appended after the index
    ''' on each of the 60 address lines.
    ''' </summary>
    Public G_B1Flag1 As String = "0000"
    Public G_B1Flag2 As String = "0"            'NS
    Public G_B1PGName1 As String = "1101"       'NS
    Public G_B1PGName2 As String = "1102"       'NS
    Public G_B1OnFlag As Integer = 0            'NSFlag

    Public G_B2UpURL As String = "http://update.example/"
    Public G_B2UpURL2 As String = "http://testserver.example/"
    Public G_B2UpURL3 As String = "http://archive.example/data/"

    Public G_B2USER As String = "gcuser"
    Public G_B2PASS As String = "YOUR_UPLOAD_PASSWORD"

    Public G_TGBody As String = ""
    Public G_TRBody As String = "GCPOINT"

    ''' <summary>
    ''' Local file names. The DoMake functions create them under G_MyPath and the WinSCP script
    ''' names them again, so renaming one here changes both the written file and the transferred
    ''' name.
    ''' </summary>
    Public G_TmTxtName As String = "TMP.TXT"
    Public G_B1TxtName As String = "B1IN.TXT"
    Public G_B2TxtName As String = "B2IN.TXT"
    Public G_TGTxtName As String = "TGLM.TXT"
    Public G_TRTxtName As String = "TRIG.TXT"
    Public G_W1TxtName As String = "WRK1.TXT"
    Public G_W2TxtName As String = "WRK2.TXT"

    Public G_DNTxtName As String = "DNET.TXT"
    Public G_INTxtName As String = "INET.TXT"

    Public G_SCTxtName As String = "fileput.SCP"
    Public G_SCLogName As String = "SCPLOG.TXT"
    ''' <summary>
    ''' Remote directory that both WinSCP scripts change into before transferring.
    ''' </summary>
    Public G_SCTxtDir As String = "/home/gcuser/files"
    Public G_WinScpPath As String = "WinSCP\WinSCP.exe"
    Public G_OptHostKey As String = ""
    Public G_GCUSER As String = "root"
    Public G_GCPASS As String = "YOUR_DEVICE_PASSWORD"

    Public G_SendMailPath As String = "MailSend.exe"

    ''' <summary>
    ''' Set by Init. The INI path and every generated file path are built from it, so it must be set
    ''' before any other method here runs.
    ''' </summary>
    Public G_MyPath As String = ""
    Public G_Debug As Integer = 0

    Public G_SCP_DELAY As Integer = 30          'SCP処理:秒

    ''' <summary>
    ''' Becomes the argument to p0907 in the TGLM script and is stored under SYSTEM/P35DELAY.
    ''' </summary>
    Public G_P35_DELAY As Integer = 35          'P0907

    ''' <summary>
    ''' Order matters: G_MyPath must be set before DoReadIniFile builds the INI path from it, and
    ''' logging is initialised before anything that may log.
    ''' </summary>
    Sub Init()
        G_MyPath = KSPMyAppDir()
        Call KSPLoggingInit()

        Call DoReadIniFile()
    End Sub

    Public Sub DoReadIniFile()
        Dim WORK As String
        Dim wPath As String
        Dim INIFILE As String
        Dim INISECTION As String

        ' Each lookup below passes the field's present value, or a literal, as the default
        ' argument, so the initialisers above act as fallbacks.
        INIFILE = G_MyPath & "\SYSTEM.INI"   'INIファイルパス（アプリケーションカレントディレクトリ）

        'SYSTEM
        INISECTION = "SYSTEM"

        ' Val takes the leading number of the text and gives 0 for non-numeric text. A malformed
        ' entry therefore becomes 0 rather than raising, and the same holds for every Val-based
        ' read below.
        G_MyLOGLEVELLimit = Val(KSPDoGetIniString2(INISECTION, "LogLevel", "5", INIFILE))

        'メールプログラムパス
        wPath = KSPDoGetIniString2(INISECTION, "MAILPRG", G_SendMailPath, INIFILE)
        ' A relative MAILPRG value is resolved against the application directory, and an absolute
        ' one is used as is; for example, MailSend.exe becomes G_MyPath\MailSend.exe.
        If System.IO.Path.IsPathRooted(wPath) Then
            G_SendMailPath = wPath
        Else
            G_SendMailPath = System.IO.Path.Combine(G_MyPath, wPath)
        End If

        'P35_DELAY
        G_P35_DELAY = Val(KSPDoGetIniString2(INISECTION, "P35DELAY", G_P35_DELAY, INIFILE))


        INISECTION = "USER"

        'ＧＣユーザー番号
        G_UserNo = Val(KSPDoGetIniString2(INISECTION, "USERNO", G_UserNo.ToString, INIFILE))

        'ＧＣ機番
        G_EquipNo = Val(KSPDoGetIniString2(INISECTION, "EQIPNO", G_EquipNo.ToString, INIFILE))

        'ＤＨＣＰ設定
        G_DHCP_Mode = Val(KSPDoGetIniString2(INISECTION, "IPMODE", G_DHCP_Mode.ToString, INIFILE))

        '----------------------------------IP設定----------------------------------
        INISECTION = "IP"

        '【GCPOINT  通信用IPアドレス】
        WORK = KSPDoGetIniString2(INISECTION, "IP_GCPOINT", DoConvIP(G_GCpointIp), INIFILE)
        ' The dotted text is split back into the existing array. Text with fewer than four
        ' dot-separated parts leaves the current address unchanged.
        DoConvStringToIP(WORK, G_GCpointIp)

        '【親機  IPアドレス】
        WORK = KSPDoGetIniString2(INISECTION, "IP_OYAKI", DoConvIP(G_OyakiIp), INIFILE)
        DoConvStringToIP(WORK, G_OyakiIp)

        '【DNSサーバー】
        WORK = KSPDoGetIniString2(INISECTION, "IP_DNS", DoConvIP(G_DNSIp), INIFILE)
        DoConvStringToIP(WORK, G_DNSIp)


        '【GCPOINT  固定ＩＰアドレス】
        WORK = KSPDoGetIniString2(INISECTION, "IP_KOTEI", DoConvIP(G_GKoteiAD), INIFILE)
        DoConvStringToIP(WORK, G_GKoteiAD)
        WORK = KSPDoGetIniString2(INISECTION, "IP_MASK", DoConvIP(G_GKoteiNM), INIFILE)
        DoConvStringToIP(WORK, G_GKoteiNM)
        WORK = KSPDoGetIniString2(INISECTION, "IP_NETWORK", DoConvIP(G_GKoteiNW), INIFILE)
        DoConvStringToIP(WORK, G_GKoteiNW)
        WORK = KSPDoGetIniString2(INISECTION, "IP_BROADCAST", DoConvIP(G_GKoteiBC), INIFILE)
        DoConvStringToIP(WORK, G_GKoteiBC)
        WORK = KSPDoGetIniString2(INISECTION, "IP_GATEWAY", DoConvIP(G_GKoteiGW), INIFILE)
        DoConvStringToIP(WORK, G_GKoteiGW)

        '【DNSサーバー2】
        WORK = KSPDoGetIniString2(INISECTION, "IP_DNS2", DoConvIP(G_DNSIp2), INIFILE)
        DoConvStringToIP(WORK, G_DNSIp2)

        '【DNSサーバー3】
        WORK = KSPDoGetIniString2(INISECTION, "IP_DNS3", DoConvIP(G_DNSIp3), INIFILE)
        DoConvStringToIP(WORK, G_DNSIp3)


        ' URL関連
        INISECTION = "URL"

        ' Only URL_UPDATE and URL_TESTSERVER are read here; G_B2UpURL3 keeps its initial value.
        G_B2UpURL = KSPDoGetIniString2(INISECTION, "URL_UPDATE", G_B2UpURL, INIFILE)
        G_B2UpURL2 = KSPDoGetIniString2(INISECTION, "URL_TESTSERVER", G_B2UpURL2, INIFILE)


        ' SCP
        INISECTION = "SCP"

        ' The SSHRSA value is inserted verbatim, inside quotes, into the open command of both
        ' WinSCP scripts.
        G_OptHostKey = KSPDoGetIniString2(INISECTION, "SSHRSA", G_OptHostKey, INIFILE)
        G_SCP_DELAY = Val(KSPDoGetIniString2(INISECTION, "DELAY", G_SCP_DELAY, INIFILE))

        ' DEBUG
        INISECTION = "DEBUG"

        G_Debug = Val(KSPDoGetIniString2(INISECTION, "DEBUG", "0", INIFILE))

    End Sub

    ''' <summary>
    ''' Writes back only the device address and the SSHRSA value; this is the only method here that
    ''' saves IP_GCPOINT.
    ''' </summary>
    Public Sub DoSetIniFileSCP()
        Dim INIFILE As String   'INIファイルパス（アプリケーションカレントディレクトリ）
        Dim INISECTION As String

        INIFILE = G_MyPath & "\SYSTEM.INI"

        '----------------------------------IP設定----------------------------------
        INISECTION = "IP"

        '【GCPOINT  通信用IPアドレス】
        Call KSPDoSetIniString(INISECTION, "IP_GCPOINT", _
            DoConvIP(G_GCpointIp), INIFILE)

        ' SCP
        INISECTION = "SCP"

        Call KSPDoSetIniString(INISECTION, "SSHRSA", G_OptHostKey, INIFILE)
    End Sub

    ''' <summary>
    ''' Saves P35DELAY, the USER section and the parent and DNS addresses. The static-address keys
    ''' are saved by DoSetIniFileIP_KOTEI, and LogLevel, MAILPRG, the URLs, the SCP DELAY and DEBUG
    ''' are never written from this module.
    ''' </summary>
    Public Sub DoSetIniFileIP()
        Dim INIFILE As String   'INIファイルパス（アプリケーションカレントディレクトリ）
        Dim INISECTION As String

        INIFILE = G_MyPath & "\SYSTEM.INI"


        'SYSTEM
        INISECTION = "SYSTEM"

        Call KSPDoSetIniString(INISECTION, "P35DELAY", G_P35_DELAY.ToString, INIFILE)


        INISECTION = "USER"

        'ＧＣユーザー番号
        Call KSPDoSetIniString(INISECTION, "USERNO", G_UserNo.ToString, INIFILE)

        'ＧＣ機番
        Call KSPDoSetIniString(INISECTION, "EQIPNO", G_EquipNo.ToString, INIFILE)

        'ＤＨＣＰ設定
        Call KSPDoSetIniString(INISECTION, "IPMODE", G_DHCP_Mode.ToString, INIFILE)

        '----------------------------------IP設定----------------------------------
        INISECTION = "IP"

        '【親機  IPアドレス】
        Call KSPDoSetIniString(INISECTION, "IP_OYAKI", _
            DoConvIP(G_OyakiIp), INIFILE)

        '【DNSサーバー】
        Call KSPDoSetIniString(INISECTION, "IP_DNS", _
            DoConvIP(G_DNSIp), INIFILE)

        '【DNS2】
        Call KSPDoSetIniString(INISECTION, "IP_DNS2", _
            DoConvIP(G_DNSIp2), INIFILE)

        '【DNS3】
        Call KSPDoSetIniString(INISECTION, "IP_DNS3", _
            DoConvIP(G_DNSIp3), INIFILE)
    End Sub

    ''' <summary>
    ''' Saves all five static settings, including network and broadcast, although DoMakeINTXT uses
    ''' only the address, netmask and gateway.
    ''' </summary>
    Public Sub DoSetIniFileIP_KOTEI()
        Dim INIFILE As String   'INIファイルパス（アプリケーションカレントディレクトリ）
        Dim INISECTION As String

        INIFILE = G_MyPath & "\SYSTEM.INI"

        '----------------------------------IP設定----------------------------------
        INISECTION = "IP"

        '【GCPOINT  固定ＩＰアドレス】
        Call KSPDoSetIniString(INISECTION, "IP_KOTEI", _
            DoConvIP(G_GKoteiAD), INIFILE)
        Call KSPDoSetIniString(INISECTION, "IP_MASK", _
            DoConvIP(G_GKoteiNM), INIFILE)
        Call KSPDoSetIniString(INISECTION, "IP_NETWORK", _
            DoConvIP(G_GKoteiNW), INIFILE)
        Call KSPDoSetIniString(INISECTION, "IP_BROADCAST", _
            DoConvIP(G_GKoteiBC), INIFILE)
        Call KSPDoSetIniString(INISECTION, "IP_GATEWAY", _
            DoConvIP(G_GKoteiGW), INIFILE)
    End Sub

    '=========================================================================
    ' チェック実行
    '=========================================================================
    Public Function DoBlankCheck(ByVal inStr As String, ByVal StrName As String, _
                            ByRef ResMessage As String) As Integer
        ' Returns 0 when the text has non-space content, or -1 with a prompt message otherwise.
        ' ResMessage is left untouched on success, so after several checks it holds only the
        ' message of the most recent failing one.
        DoBlankCheck = 0
        If Trim(inStr) = "" Then
            ResMessage = StrName & "を入力してください"
            DoBlankCheck = -1
        End If
    End Function

    Public Function DoHaniCheck(ByVal inNum As Integer, ByVal StrName As String, _
                            ByVal MinNum As Integer, ByVal MaxNum As Integer, _
                            ByRef ResMessage As String) As Integer
        DoHaniCheck = 0
        ' Both bounds are inclusive: with MinNum 1 and MaxNum 60, the values 1 and 60 pass, while
        ' 0 and 61 return -1.
        If inNum > MaxNum Or inNum < MinNum Then
            ResMessage = StrName & "へは" & MinNum.ToString & "～" & _
                         MaxNum.ToString & "の範囲で入力してください"
            DoHaniCheck = -1
        End If
    End Function

    Public Function DoConvIP(ByVal sIP() As Integer) As String
        Dim wDum As String = ""
        DoConvIP = ""
        If sIP.Length < 4 Then
            Exit Function
        End If
        wDum = wDum & sIP(0).ToString("0") & "."
        wDum = wDum & sIP(1).ToString("0") & "."
        wDum = wDum & sIP(2).ToString("0") & "."
        wDum = wDum & sIP(3)
        DoConvIP = wDum
    End Function

    Public Sub DoConvStringToIP(ByVal IpString As String, ByVal sIP() As Integer)
        Dim CmpDummy() As String
        CmpDummy = IpString.Split("."c)
        If CmpDummy.Length < 4 Then
            Exit Sub
        End If
        sIP(0) = Val(CmpDummy(0))
        sIP(1) = Val(CmpDummy(1))
        sIP(2) = Val(CmpDummy(2))
        sIP(3) = Val(CmpDummy(3))
    End Sub


    Public Function DoMakeB1TXT() As Integer
        Dim PgNumDum As String = ""
        Dim FileName As String

        Try
            FileName = IO.Path.Combine(G_MyPath, G_B1TxtName)
            ' Deleting first means a failed write leaves no stale copy from an earlier run; every
            ' DoMake function here follows this delete-then-write pattern.
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""
            '国番号,機番号,有効/無効,予備項目,予備項目（常に"0"）
            PgNumDum = PgNumDum & G_UserNo.ToString("0") & "," & G_EquipNo.ToString("0") & "," & _
                       G_B1Flag1 & "," & G_B1Flag2 & vbLf

            'プログラム名,IPアドレス:PORT:有効/無効,PORT
            For WkNumI As Integer = 1 To 60
                PgNumDum = PgNumDum & G_B1PGName1 & "," & _
                           DoConvIP(G_OyakiIp) & _
                           ":" & WkNumI.ToString("0") & _
                           ":" & G_B1Flag2 & "," & G_OyakiPort.ToString("0") & vbLf
            Next

            'プログラム名,IPアドレス,PORT
            PgNumDum = PgNumDum & G_B1PGName2 & "," & _
                       DoConvIP(G_OyakiIp) & "," & _
                       G_OyakiPort.ToString("0") & vbLf

            ' WriteAllText without an encoding argument writes UTF-8 without a byte-order mark, so
            ' no extra leading bytes precede the first field.
            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_B1TxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function


    Public Function DoMakeB2TXT() As Integer
        Dim PgNumDum As String = ""
        Dim FileName As String

        Try
            FileName = IO.Path.Combine(G_MyPath, G_B2TxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""

            ' User 201 and machine 1 are padded to 0201 and 001, giving G_B2UpURL followed by
            ' 0201001/. Numbers wider than the pattern are written in full, not cut.
            PgNumDum = PgNumDum & G_B2UpURL & G_UserNo.ToString("0000") & _
                                              G_EquipNo.ToString("000") & "/" & vbLf
            ' The second and third lines hold the upload user name and password.
            PgNumDum = PgNumDum & G_B2USER & vbLf
            PgNumDum = PgNumDum & G_B2PASS & vbLf
            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_B2TxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function
    Public Function DoMakeTGTXT() As Integer
        Dim PgNumDum As String = ""

        Try
            Dim FileName As String = IO.Path.Combine(G_MyPath, G_TGTxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""
            PgNumDum = PgNumDum & "#!/bin/sh" & vbLf
            ' The generated sh script stops at once when /home/gcuser/TRIG.TXT exists, so none of
            ' the cleanup or programs below run in that case.
            PgNumDum = PgNumDum & "if [ -f ""/home/gcuser/TRIG.TXT"" ]; then" & vbLf
            PgNumDum = PgNumDum & "  exit" & vbLf
            PgNumDum = PgNumDum & "fi" & vbLf
            PgNumDum = PgNumDum & "if [ -f ""/dev/shm/SAMPTIME.TXT"" ]; then" & vbLf
            PgNumDum = PgNumDum & "  rm /dev/shm/SAMPTIME.TXT" & vbLf
            PgNumDum = PgNumDum & "fi" & vbLf
            PgNumDum = PgNumDum & "cd /root/work/" & vbLf
            ' Shared-memory work files are removed before the programs start. Without set -e, an
            ' rm that matches nothing only prints an error and the script carries on.
            PgNumDum = PgNumDum & "rm /dev/shm/*.IF" & vbLf
            PgNumDum = PgNumDum & "rm /dev/shm/*.IF1" & vbLf
            PgNumDum = PgNumDum & "rm /dev/shm/*.IF2" & vbLf
            PgNumDum = PgNumDum & "rm /dev/shm/*.RF" & vbLf
            PgNumDum = PgNumDum & "rm /dev/shm/*.RFW" & vbLf
            PgNumDum = PgNumDum & "#Prg Update if any" & vbLf
            ' The four programs run one after another from /root/work, each in the foreground so
            ' the next waits for it. p0907 receives G_P35_DELAY, for example ./p0907 35 with the
            ' default.
            PgNumDum = PgNumDum & "./p1001" & vbLf
            PgNumDum = PgNumDum & "./p0907 " & G_P35_DELAY & vbLf
            PgNumDum = PgNumDum & "./p1003N3" & vbLf
            PgNumDum = PgNumDum & "./p1002N4" & vbLf

            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_TGTxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function
    Public Function DoMakeW1TXT() As Integer
        Dim PgNumDum As String = ""
        Dim FileName As String

        Try
            FileName = IO.Path.Combine(G_MyPath, G_W1TxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""
            PgNumDum = PgNumDum & "#!/bin/sh" & vbLf
            PgNumDum = PgNumDum & "cd /root/work/" & vbLf
            PgNumDum = PgNumDum & "./p0911 " & DoConvIP(G_OyakiIp) & " " & G_OyakiPort.ToString("0") & vbLf
            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_W1TxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function

    Public Function DoMakeW2TXT() As Integer
        Dim PgNumDum As String = ""

        Try
            Dim FileName As String = IO.Path.Combine(G_MyPath, G_W2TxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""
            PgNumDum = PgNumDum & "#!/bin/sh" & vbLf
            PgNumDum = PgNumDum & "cd /root/work/" & vbLf
            ' Removes only the .IF2 and .RFW files, a subset of what the TGLM script clears.
            PgNumDum = PgNumDum & "rm /dev/shm/*.IF2" & vbLf
            PgNumDum = PgNumDum & "rm /dev/shm/*.RFW" & vbLf
            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_W2TxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function
    Public Function DoMakeTRTXT() As Integer
        Dim PgNumDum As String = ""

        Try
            Dim FileName As String = IO.Path.Combine(G_MyPath, G_TRTxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""
            ' The file holds only G_TRBody followed by a line feed.
            PgNumDum = PgNumDum & G_TRBody & vbLf

            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_TRTxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function
    Public Function DoMakeDNTXT() As Integer
        Dim PgNumDum As String = ""

        Try
            Dim FileName As String = IO.Path.Combine(G_MyPath, G_DNTxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""

            If DoConvIP(G_DNSIp) <> "0.0.0.0" Then
                PgNumDum = PgNumDum & "nameserver " & DoConvIP(G_DNSIp) & vbLf
            End If

            If DoConvIP(G_DNSIp2) <> "0.0.0.0" Then
                PgNumDum = PgNumDum & "nameserver " & DoConvIP(G_DNSIp2) & vbLf
            End If

            If DoConvIP(G_DNSIp3) <> "0.0.0.0" Then
                PgNumDum = PgNumDum & "nameserver " & DoConvIP(G_DNSIp3) & vbLf
            End If

            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_DNTxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function
    Public Function DoMakeINTXT() As Integer
        Dim PgNumDum As String = ""

        Try
            Dim FileName As String = IO.Path.Combine(G_MyPath, G_INTxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            PgNumDum = ""
            ' The text follows the ifupdown interfaces format for eth0, with LF endings like the
            ' other device files.
            PgNumDum = PgNumDum & "# Used by ifup(8) and ifdown(8). See the interfaces(5) manpage or" & vbLf
            PgNumDum = PgNumDum & "# /usr/share/doc/ifupdown/examples for more information." & vbLf
            PgNumDum = PgNumDum & "" & vbLf
            PgNumDum = PgNumDum & "auto eth0" & vbLf
            ' Mode 0 writes a DHCP stanza, and any other value writes a static one from
            ' G_GKoteiAD, G_GKoteiNM and G_GKoteiGW. Both branches add a dns-nameservers line only
            ' when at least one DNS array is non-zero.
            If G_DHCP_Mode = 0 Then
                PgNumDum = PgNumDum & "iface eth0 inet dhcp" & vbLf
                If DoGetDNSIPS() <> "" Then
                    PgNumDum = PgNumDum & "dns-nameservers " & DoGetDNSIPS() & vbLf
                End If
            Else
                PgNumDum = PgNumDum & "iface eth0 inet static" & vbLf
                PgNumDum = PgNumDum & "address " & DoConvIP(G_GKoteiAD) & vbLf
                PgNumDum = PgNumDum & "netmask " & DoConvIP(G_GKoteiNM) & vbLf
                PgNumDum = PgNumDum & "gateway " & DoConvIP(G_GKoteiGW) & vbLf
                If DoGetDNSIPS() <> "" Then
                    PgNumDum = PgNumDum & "dns-nameservers " & DoGetDNSIPS() & vbLf
                End If
            End If
            PgNumDum = PgNumDum & "" & vbLf

            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_INTxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function

    Public Function DoGetDNSIPS() As String
        DoGetDNSIPS = ""
        If DoConvIP(G_DNSIp) <> "0.0.0.0" Then
            DoGetDNSIPS = DoGetDNSIPS & DoConvIP(G_DNSIp)
        End If

        If DoConvIP(G_DNSIp2) <> "0.0.0.0" Then
            If DoGetDNSIPS <> "" Then
                DoGetDNSIPS = DoGetDNSIPS & Space(1)
            End If
            DoGetDNSIPS = DoGetDNSIPS & DoConvIP(G_DNSIp2)
        End If

        If DoConvIP(G_DNSIp3) <> "0.0.0.0" Then
            If DoGetDNSIPS <> "" Then
                DoGetDNSIPS = DoGetDNSIPS & Space(1)
            End If
            DoGetDNSIPS = DoGetDNSIPS & DoConvIP(G_DNSIp3)
        End If
    End Function

    ''' <summary>
    ''' Writes the WinSCP script that DoExecWinSCP runs. It connects to G_GCpointIp with the device
    ''' account, fetches G_TmTxtName, then uploads the eight files made by the DoMake functions, so
    ''' those files must be created before WinSCP runs.
    ''' </summary>
    Public Function DoMakeSCTXT() As Integer
        Dim PgNumDum As String = ""
        Dim FileName As String
        Dim FileNameTM As String

        Try
            FileName = IO.Path.Combine(G_MyPath, G_SCTxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            'TMPファイル
            FileNameTM = IO.Path.Combine(G_MyPath, G_TmTxtName)
            ' Removing the local TMP.TXT first means any copy present after the run can only have
            ' come from this script's get.
            If IO.File.Exists(FileNameTM) Then
                IO.File.Delete(FileNameTM)
            End If

            PgNumDum = ""
            ' batch on keeps WinSCP from waiting on prompts and confirm off skips overwrite
            ' confirmations, so the script runs unattended. CRLF endings are used because the
            ' script is read on the Windows side.
            PgNumDum = PgNumDum & "option batch on" & vbCrLf
            PgNumDum = PgNumDum & "option confirm off" & vbCrLf
            ' Account name, password and address are joined as user:password@host, and the SSHRSA
            ' text is wrapped in quotes so spaces in it stay within one option value.
            PgNumDum = PgNumDum & "open " & G_GCUSER & ":" & G_GCPASS & "@" & _
                               DoConvIP(G_GCpointIp) & _
                               " -certificate=""" & G_OptHostKey & """" & vbCrLf
            'Upload

            PgNumDum = PgNumDum & "lcd """ & G_MyPath & """" & vbCrLf
            PgNumDum = PgNumDum & "cd " & G_SCTxtDir & vbCrLf

            ' The get runs before any put, so the fetched file reflects the device state from
            ' before this upload.
            PgNumDum = PgNumDum & "get " & G_TmTxtName & vbCrLf

            PgNumDum = PgNumDum & "put " & G_B1TxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_B2TxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_TGTxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_W1TxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_W2TxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_TRTxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_DNTxtName & vbCrLf
            PgNumDum = PgNumDum & "put " & G_INTxtName & vbCrLf
            PgNumDum = PgNumDum & "close" & vbCrLf
            PgNumDum = PgNumDum & "exit" & vbCrLf
            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_SCTxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Uses the same connection setup as DoMakeSCTXT but only downloads G_TmTxtName. It overwrites
    ''' the same script file, so whichever of the two ran last decides what DoExecWinSCP does.
    ''' </summary>
    Public Function DoMakeSCTXTGet() As Integer
        Dim PgNumDum As String = ""
        Dim FileName As String
        Dim FileNameTM As String

        Try
            FileName = IO.Path.Combine(G_MyPath, G_SCTxtName)
            If IO.File.Exists(FileName) Then
                IO.File.Delete(FileName)
            End If

            'TMPファイル
            FileNameTM = IO.Path.Combine(G_MyPath, G_TmTxtName)
            If IO.File.Exists(FileNameTM) Then
                IO.File.Delete(FileNameTM)
            End If

            PgNumDum = ""
            PgNumDum = PgNumDum & "option batch on" & vbCrLf
            PgNumDum = PgNumDum & "option confirm off" & vbCrLf
            PgNumDum = PgNumDum & "open " & G_GCUSER & ":" & G_GCPASS & "@" & _
                               DoConvIP(G_GCpointIp) & _
                               " -certificate=""" & G_OptHostKey & """" & vbCrLf

            PgNumDum = PgNumDum & "lcd """ & G_MyPath & """" & vbCrLf
            PgNumDum = PgNumDum & "cd " & G_SCTxtDir & vbCrLf
            PgNumDum = PgNumDum & "get " & G_TmTxtName & vbCrLf
            PgNumDum = PgNumDum & "close" & vbCrLf
            PgNumDum = PgNumDum & "exit" & vbCrLf
            IO.File.WriteAllText(FileName, PgNumDum)
        Catch ex As Exception
            G_Message = G_SCTxtName & "作成エラー：" & ex.Message
            Return -1
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Runs WinSCP with the script and log kept in G_MyPath. Returns -1 when the executable is
    ''' missing, fails to start or throws, and 1 when it has not exited within 3000 ms, with
    ''' G_Message set to a progress text. Returns 0 once it has exited; the exit code is not read,
    ''' so 0 means only that it finished in time.
    ''' </summary>
    Public Function DoExecWinSCP() As Integer
        Dim WinScp As String
        Dim ArgumentS As String
        Dim result As Boolean

        WinScp = IO.Path.Combine(G_MyPath, G_WinScpPath)
        ' Yields /console /script="<G_MyPath>\fileput.SCP" /log="<G_MyPath>\SCPLOG.TXT"; the
        ' quotes keep paths that contain spaces as one argument each.
        ArgumentS = "/console /script=""" & IO.Path.Combine(G_MyPath, G_SCTxtName) & _
                    """ /log=""" & IO.Path.Combine(G_MyPath, G_SCLogName) & """"

        If Not IO.File.Exists(WinScp) Then
            G_Message = "WinSCPが見つかりません：" & WinScp
            Call KSPWrite_Master_Log(3, G_Message)
            Return -1
        End If

        Try
            Call KSPWrite_Master_Log(3, "WinSCP処理開始")

            Call KSPWrite_Master_Log(3, "WinScp:" & WinScp)
            Call KSPWrite_Master_Log(3, "引数:" & ArgumentS)
            Call KSPWrite_Master_Log(3, "WorkSpase:" & G_MyPath)

            Dim p1 As New System.Diagnostics.Process
            p1.StartInfo.FileName = WinScp
            p1.StartInfo.Arguments = ArgumentS
            p1.StartInfo.WorkingDirectory = G_MyPath
            p1.StartInfo.CreateNoWindow = True
            p1.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Minimized
            result = p1.Start()
            If Not result Then
                G_Message = "WinSCPの起動に失敗しました：" & WinScp
                Call KSPWrite_Master_Log(3, G_Message)
                Return -1
            End If
            '終了待ち
            result = p1.WaitForExit(3000)
            ' A return of 1 is distinct from failure: the process is not stopped, so WinSCP may
            ' still complete the transfer after this method returns.
            If Not result Then
                G_Message = "確認情報の取得中"
                Call KSPWrite_Master_Log(3, "WinSCP処理タイムアウト終了")
                Return 1
            End If
            Call KSPWrite_Master_Log(3, "WinSCP処理終了")
        Catch ex As Exception
            Call KSPWrite_Master_Log(3, "WinSCP作動中にエラー発生：" & ex.Message)
            G_Message = "WinSCPのエラー"
            Return -1
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Opens FNAME in Notepad and waits up to 3000 ms; since Notepad normally stays open that long,
    ''' 1 is the usual result. An exception is logged and still falls through to return 0, so -1
    ''' comes only from a missing file or a failed start.
    ''' </summary>
    Public Function DoExecNOTEPAD(ByVal FNAME As String) As Integer
        Dim result As Boolean

        If Not IO.File.Exists(FNAME) Then
            G_Message = "テキストが見つかりません：" & FNAME
            Call KSPWrite_Master_Log(3, G_Message)
            Return -1
        End If

        Try
            Call KSPWrite_Master_Log(3, "NotePad起動")

            Dim p1 As New System.Diagnostics.Process
            p1.StartInfo.FileName = "notepad"
            ' The file name is quoted so that a path with spaces stays one argument.
            p1.StartInfo.Arguments = """" & FNAME & """"
            p1.StartInfo.WorkingDirectory = G_MyPath
            p1.StartInfo.CreateNoWindow = True
            p1.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
            result = p1.Start()
            If Not result Then
                G_Message = "NotePadの起動に失敗しました：" & FNAME
                Call KSPWrite_Master_Log(3, G_Message)
                Return -1
            End If
            '終了待ち
            result = p1.WaitForExit(3000)
            If Not result Then
                Return 1
            End If
        Catch ex As Exception
            Call KSPWrite_Master_Log(3, "ノートパッド起動エラー：" & ex.Message)
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Runs the mail program hidden, with FNAME as its only argument. It returns -1 without setting
    ''' G_Message when either file is missing or the start fails, and 1 if the program is still
    ''' running after 3000 ms. Otherwise it returns 0, including after a logged exception.
    ''' </summary>
    Public Function DoExecSendMail(ByVal FNAME As String) As Integer
        Dim result As Boolean

        If Not IO.File.Exists(FNAME) Then
            Return -1
        End If
        If Not IO.File.Exists(G_SendMailPath) Then
            Return -1
        End If

        Try

            Dim p1 As New System.Diagnostics.Process
            p1.StartInfo.FileName = G_SendMailPath
            p1.StartInfo.Arguments = """" & FNAME & """"
            p1.StartInfo.WorkingDirectory = G_MyPath
            p1.StartInfo.CreateNoWindow = True
            p1.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
            result = p1.Start()
            If Not result Then
                Return -1
            End If
            result = p1.WaitForExit(3000)
            If Not result Then
                Return 1
            End If
            Call KSPWrite_Master_Log(3, "メール送信終了")
        Catch ex As Exception
            Call KSPWrite_Master_Log(3, "メール送信エラー：" & ex.Message)
        End Try

        Return 0

    End Function

End Module
