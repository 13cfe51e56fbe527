Imports Xunit

''' <summary>SYSTEM.INI and the device's setting files, through ModGCPOINT.</summary>
Public Class SettingsTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with a fresh SYSTEM.INI and
    ''' device, and Init has already run.
    ''' </summary>
    Public Sub New()
        Prepare()
        Init()
    End Sub

    <Fact>
    Sub WhatTheSaveRoutinesWriteIsReadBack()
        ' Every value differs from its cleared state, so the read-back can only pass if
        ' DoReadIniFile took it from SYSTEM.INI.
        G_UserNo = 42 : G_EquipNo = 7 : G_DHCP_Mode = 1 : G_P35_DELAY = 12
        G_OyakiIp = {10, 0, 0, 2} : G_DNSIp = {10, 0, 0, 3} : G_DNSIp2 = {10, 0, 0, 4} : G_DNSIp3 = {10, 0, 0, 5}
        G_GKoteiAD = {10, 0, 0, 6} : G_GKoteiNM = {255, 0, 0, 0} : G_GKoteiNW = {10, 0, 0, 0} : G_GKoteiBC = {10, 0, 0, 255} : G_GKoteiGW = {10, 0, 0, 1}
        G_GCpointIp = {10, 0, 0, 9} : G_OptHostKey = "ssh-rsa 2048 KEY"
        DoSetIniFileIP()
        DoSetIniFileIP_KOTEI()
        DoSetIniFileSCP()

        G_UserNo = 0 : G_EquipNo = 0 : G_DHCP_Mode = 0 : G_P35_DELAY = 0 : G_OptHostKey = ""
        ' The loop clears the global arrays themselves, since arrays are passed by reference.
        For Each Address() As Integer In {G_OyakiIp, G_DNSIp, G_DNSIp2, G_DNSIp3, G_GKoteiAD, G_GKoteiNM, G_GKoteiNW, G_GKoteiBC, G_GKoteiGW, G_GCpointIp}
            Array.Clear(Address, 0, 4)
        Next
        DoReadIniFile()

        Assert.Equal("42 7 1 12 ssh-rsa 2048 KEY", String.Join(" ", G_UserNo, G_EquipNo, G_DHCP_Mode, G_P35_DELAY, G_OptHostKey))
        ' DoConvIP turns each four-element array into dotted form, so the ten addresses join into
        ' one line to compare.
        Assert.Equal("10.0.0.2 10.0.0.3 10.0.0.4 10.0.0.5 10.0.0.6 255.0.0.0 10.0.0.0 10.0.0.255 10.0.0.1 10.0.0.9",
                     String.Join(" ", {G_OyakiIp, G_DNSIp, G_DNSIp2, G_DNSIp3, G_GKoteiAD, G_GKoteiNM, G_GKoteiNW, G_GKoteiBC, G_GKoteiGW, G_GCpointIp}.Select(AddressOf DoConvIP)))
    End Sub

    <Fact>
    Sub AMissingKeyKeepsTheDefaultAndAMalformedAddressThePreviousOne()
        G_UserNo = 777
        G_OyakiIp = {192, 168, 1, 200}
        ' IP_OYAKI has only three parts, and USERNO is absent.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "SYSTEM.INI"), "[IP]" & vbCrLf & "IP_OYAKI=10.0.5" & vbCrLf)
        DoReadIniFile()

        ' Neither the missing key nor the malformed address overwrites the value already in
        ' memory.
        Assert.Equal(777, G_UserNo)
        Assert.Equal("192.168.1.200", DoConvIP(G_OyakiIp))
    End Sub

    <Fact>
    Sub ARelativeMailProgramIsFoundInTheProgramsFolder()
        IO.File.WriteAllText(IO.Path.Combine(Folder, "SYSTEM.INI"), "[SYSTEM]" & vbCrLf & "MAILPRG=mail/send.exe" & vbCrLf)
        DoReadIniFile()
        ' A relative MAILPRG is joined to the program folder. One that starts with a slash is used
        ' as it stands.
        Assert.Equal(IO.Path.Combine(Folder, "mail/send.exe"), G_SendMailPath)

        IO.File.WriteAllText(IO.Path.Combine(Folder, "SYSTEM.INI"), "[SYSTEM]" & vbCrLf & "MAILPRG=/usr/bin/send.exe" & vbCrLf)
        DoReadIniFile()
        Assert.Equal("/usr/bin/send.exe", G_SendMailPath)
        G_SendMailPath = "MailSend.exe"
    End Sub

    <Fact>
    Sub TheDhcpFilesSkipUnsetNameServers()
        G_DHCP_Mode = 0
        G_DNSIp = {8, 8, 8, 8} : G_DNSIp2 = {0, 0, 0, 0} : G_DNSIp3 = {1, 1, 1, 1}
        Assert.Equal(0, DoMakeDNTXT())
        Assert.Equal(0, DoMakeINTXT())

        ' Lines end in LF alone. DHCP mode 0 gives the dhcp stanza, with every set server on one
        ' dns-nameservers line.
        Assert.Equal("nameserver 8.8.8.8" & vbLf & "nameserver 1.1.1.1" & vbLf, Text("DNET.TXT"))
        Assert.EndsWith("auto eth0" & vbLf & "iface eth0 inet dhcp" & vbLf & "dns-nameservers 8.8.8.8 1.1.1.1" & vbLf & vbLf, Text("INET.TXT"))
    End Sub

    <Fact>
    Sub TheFixedIpFileHasTheStaticBlockAndNoNameServersWhenNoneIsSet()
        G_DHCP_Mode = 1
        G_DNSIp = {0, 0, 0, 0} : G_DNSIp2 = {0, 0, 0, 0} : G_DNSIp3 = {0, 0, 0, 0}
        G_GKoteiAD = {10, 0, 0, 6} : G_GKoteiNM = {255, 255, 255, 0} : G_GKoteiGW = {10, 0, 0, 1}
        Assert.Equal(0, DoMakeDNTXT())
        Assert.Equal(0, DoMakeINTXT())

        Assert.Equal("", Text("DNET.TXT"))
        ' Mode 1 gives the static stanza from the G_GKoteiAD address, G_GKoteiNM mask and
        ' G_GKoteiGW gateway. With no servers set, DNET.TXT is empty and no dns-nameservers line
        ' appears.
        Assert.EndsWith("auto eth0" & vbLf & "iface eth0 inet static" & vbLf & "address 10.0.0.6" & vbLf & "netmask 255.255.255.0" & vbLf & "gateway 10.0.0.1" & vbLf & vbLf, Text("INET.TXT"))
    End Sub

    <Fact>
    Sub TheProgramFilesNameTheParentAndTheUploadFolder()
        G_UserNo = 201 : G_EquipNo = 1 : G_OyakiIp = {192, 168, 1, 200} : G_B2UpURL = "http://update.example/"
        Assert.Equal(0, DoMakeB1TXT())
        Assert.Equal(0, DoMakeB2TXT())
        Assert.Equal(0, DoMakeW1TXT())

        Dim B1() As String = Text("B1IN.TXT").Split(CChar(vbLf))
        Assert.Equal("201,1,0000,0", B1(0))
        Assert.Equal("1101,192.168.1.200:1:0,50000", B1(1))
        Assert.Equal("1101,192.168.1.200:60:0,50000", B1(60))
        Assert.Equal("1102,192.168.1.200,50000", B1(61))
        ' The upload folder pads user 201 to 0201 and equipment 1 to 001, giving 0201001.
        Assert.StartsWith("http://update.example/0201001/" & vbLf, Text("B2IN.TXT"))
        Assert.EndsWith("./p0911 192.168.1.200 50000" & vbLf, Text("WRK1.TXT"))
    End Sub
End Class
