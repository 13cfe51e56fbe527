Imports System.Text
''' <summary>
''' Shared helpers, called unqualified from anywhere in the program: the program folder, INI reading
''' and writing through the Windows profile API, a wait that keeps windows responsive, and file
''' checks.
''' </summary>
Module KSPCommon
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPMyAppDir
    ' //   Purpose: プログラムのフォルダ（末尾の区切りなし）
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function KSPMyAppDir() As String
        KSPMyAppDir = My.Application.Info.DirectoryPath
    End Function

    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPDoGetIniString2
    ' //   Purpose: INIファイルから文字列を読む（キーがない時は既定値）
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function KSPDoGetIniString2(ByVal Section As String, ByVal Key As String, ByVal DefaultString As String, ByVal FileName As String) As String
        Dim wIniInf As New StringBuilder(1024)

        ' A missing file, section or key all give DefaultString. A longer value comes back cut to
        ' 1023 characters, because the API must fit the text and its terminator into the
        ' 1024-character buffer.
        GetPrivateProfileString(Section, Key, DefaultString, wIniInf, Convert.ToUInt32(wIniInf.Capacity), FileName)
        KSPDoGetIniString2 = wIniInf.ToString
    End Function

    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPDoSetIniString
    ' //   Purpose: INIファイルへ文字列を書く（ファイル、セクションがない時は作る）
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub KSPDoSetIniString(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal FileName As String)
        ' A Nothing Value makes the API remove the key instead of writing it.
        WritePrivateProfileString(Section, Key, Value, FileName)
    End Sub

    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPDelay
    ' //   Purpose: 指定秒数待つ（その間も画面のイベントを処理する）
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub KSPDelay(ByVal Seconds As Integer)
        ' Zero or a negative count ends the wait at once. A count of 3 gives about 60 passes of
        ' the 50 ms loop below.
        Dim EndTime As DateTime = Now.AddSeconds(Seconds)

        Do While Now < EndTime
            ' Clicks and other window messages are handled during the wait, so event handlers can
            ' run before KSPDelay returns.
            My.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPFileIsExist / KSPFileCreate
    ' //   Purpose: ファイルがあれば 0、なければ -1 / 空のファイルを作る
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function KSPFileIsExist(ByVal FileName As String) As Integer
        ' 0 means the file is present, the reverse of a Boolean, so callers test for 0. A null,
        ' empty or unreadable path gives -1.
        KSPFileIsExist = If(IO.File.Exists(FileName), 0, -1)
    End Function

    Public Sub KSPFileCreate(ByVal FileName As String)
        ' An existing file is cut to zero length. Close frees the handle so that later writers can
        ' open the file.
        IO.File.Create(FileName).Close()
    End Sub
End Module
