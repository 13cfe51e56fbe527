' Appends timestamped lines to a set of rotating log files whose names, size limits and generation
' counts come from Logging.ini in the application directory. KSPLoggingInit must run first: it
' clears the AdmLogs table and then fills slots 1 upward from the ini. Each writer reads that
' table to build a path of the form directory\FileName-NowGeneration.log. After each append,
' KSPLogManagement checks the file size, moves to the next generation, empties that file and saves
' the new NowGeneration back to the ini so a restart resumes there.
Imports System.Runtime.InteropServices
Imports System.Text
Module Logging
    ''' <summary>
    ''' Upper bound of AdmLogs, so the table holds slots 0 to 40 and the reset loop clears all of
    ''' them.
    ''' </summary>
    Public Const GC_LogFiles_MAX As Integer = 40
    Private Const LoggingIniName_def As String = "Logging.ini"
    ''' <summary>
    ''' Layout of the Win32 SYSTEMTIME record filled by GetSystemTime; the eight Short fields must
    ''' stay in this order for the marshalled call to line up.
    ''' </summary>
    Private Structure T_SystemTime
        Public wYear As Short
        Public wMonth As Short
        Public wDayOfWeek As Short
        Public wDay As Short
        Public wHour As Short
        Public wMinute As Short
        Public wSecond As Short
        Public wMilliseconds As Short
    End Structure
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //  \KSPModule\KSPLog.asp
    ' //
    ' //  ＜機能:ログ出力処理説明＞
    ' //    　１．ログファイルをオープンする処理
    ' //          ※ここでは、WriteのmodeをAPPENDにではAppendmodeでの
    ' //         ログファイルオープンを実施する。
    ' //      ２．ログファイルに情報を書き込む処理
    ' //      ３．ログファイルのオープンを設定する処理
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPWrite_Master_Log
    ' //   Purpose: メインエラーログに情報を書き込む処理
    ' //
    ' //     １．ログファイルFull　パスの取得
    ' //     ２．ログファイルオープン処理
    ' //         ※modeについては「Append」を指定する。
    ' //     ３．ログファイルへの書込み処理
    ' //     ４．ログファイルへのクローズ処理
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public G_MyLOGLEVELLimit As Integer = 5
    Public G_MyLOGLevelNow As Integer = 5
    Public G_MyLOGLevelAlways As Integer = 0

    ''' <summary>
    ''' Appends one line to the log in slot Index, normally a GT_wLog value. Messages whose level is
    ''' above G_MyLOGLEVELLimit (5 by default) are dropped, so with the default limit level 0 passes
    ''' the filter and level 6 does not.
    ''' </summary>
    Public Sub KSPWrite_Logging(ByVal intLogLevel As Integer, ByVal Index As Integer, ByVal MsgString As String)
        Dim FNo As Integer
        Dim FileFullPath As String
        Dim Val_InputStr As String

        'logmessageレベルフィルター処理
        If intLogLevel > G_MyLOGLEVELLimit Then
            Exit Sub
        End If

        ' A slot with no FileName was not configured in the ini, so the call does nothing.
        If AdmLogs(Index).FileName = "" Then
            Exit Sub
        End If
        'ログファイルのFullPath作成処理
        FileFullPath = My.Application.Info.DirectoryPath & "\" & AdmLogs(Index).FileName & "-" & AdmLogs(Index).NowGeneration & ".log"

        'ログファイルのOpen処理（出力先）
        On Error GoTo Err_Process

        ' The file is opened and closed on every call, so no handle stays open between messages.
        FNo = FreeFile()
        FileOpen(FNo, FileFullPath, OpenMode.Append)

        ' The line holds local date, local time, the UTC clock with a sequence counter, then the
        ' message, separated by spaces.
        Val_InputStr = CStr(Today) & " " & CStr(TimeOfDay) & " " & KSPGet_SystemTimeForLOG() & " " & MsgString
        PrintLine(FNo, Val_InputStr)

        ''ログファイルのクローズ処理
        FileClose(FNo)

        ' Rotation is checked only after the line is written and the file closed, so the size test
        ' sees the new length.
        KSPLogManagement(Index)
        Exit Sub
' Any runtime error after On Error is swallowed and execution carries on with the next statement,
' so a logging failure is not passed to the caller.
Err_Process:
        Resume Next
    End Sub
    ''' <summary>
    ''' Sends a levelled message to the Mainlog slot, which holds the Log1 entry read from the ini.
    ''' </summary>
    Public Sub KSPWrite_Master_Log(ByVal intLogLevel As Integer, ByVal MsgString As String)
        KSPWrite_Logging(intLogLevel, GT_wLog.Mainlog, MsgString)
    End Sub
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPWrite_Err_Log
    ' //   Purpose: エラーログに情報を書き込む処理
    ' //
    ' //     １．ログファイルFull　パスの取得
    ' //     ２．ログファイルオープン処理
    ' //         ※modeについては「Append」を指定する。
    ' //     ３．ログファイルへの書込み処理
    ' //     ４．ログファイルへのクローズ処理
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub KSPWrite_Err_Log(ByRef strFnctionName As String, ByRef errNumber As Integer, ByRef SockState As Integer, Optional ByRef Index As String = "")
        ' Writes to the ErrLog slot with no level filter. Fields are joined with semicolons. For
        ' example, strFnctionName "Recv", errNumber 5, SockState 3 and an empty Index give
        ' ...;Recv;ErrNumber=5;;SockState=3 once the trailing separator is cut.
        Dim FNo As Integer
        Dim FileFullPath As String
        Dim Val_InputStr As String

        If AdmLogs(GT_wLog.ErrLog).FileName = "" Then
            Exit Sub
        End If
        'ログファイルのFullPath作成処理
        FileFullPath = My.Application.Info.DirectoryPath & "\" & AdmLogs(GT_wLog.ErrLog).FileName & "-" & AdmLogs(GT_wLog.ErrLog).NowGeneration & ".log"

        'ログファイルのOpen処理（出力先）
        On Error GoTo Err_Process
        ' A nonzero result from KSPFileIsExist leads to KSPFileCreate before the append.
        If (KSPFileIsExist(FileFullPath) <> 0) Then             'ログファイルがない場合は作る。
            KSPFileCreate(FileFullPath)
        End If

        FNo = FreeFile()
        FileOpen(FNo, FileFullPath, OpenMode.Append)

        Val_InputStr = CStr(Today) & " " & CStr(TimeOfDay) & " " & KSPGet_SystemTimeForLOG() & ";" & strFnctionName & ";ErrNumber=" & errNumber & ";;SockState=" & SockState & ";" & Index
        ' With an Index the line ends in ;Index. Without one, Left drops the last character so the
        ' line does not end in a bare semicolon.
        If Index <> "" Then
            PrintLine(FNo, Val_InputStr)
        Else
            PrintLine(FNo, Left(Val_InputStr, Len(Val_InputStr) - 1))
        End If

        ''ログファイルのクローズ処理
        FileClose(FNo)
        ' Rotation uses the ErrLog slot, matching the file just written.
        KSPLogManagement(GT_wLog.ErrLog)
        Exit Sub
Err_Process:
        Resume Next
    End Sub
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPLoggingInit
    ' //   Purpose: ログ出力初期処理
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub KSPLoggingInit()
        ' //「ログ環境定義ファイル」ファイル設定読み込み処理
        KSPLoggingInfoInicial()
        ' //「ログ環境定義ファイル」ファイル設定読み込み処理
        KSPReadLoggingIni()
    End Sub
    ''' <summary>
    ''' Resets every AdmLogs slot, index 0 included, to blank names and zero sizes, and falls back
    ''' to Logging.ini when no ini name is set. It runs before KSPReadLoggingIni, so slots the ini
    ''' does not mention stay blank and the writers skip them.
    ''' </summary>
    Public Sub KSPLoggingInfoInicial()
        Dim Logs As Integer
        For Logs = 0 To GC_LogFiles_MAX
            AdmLogs(Logs).IDName = ""
            AdmLogs(Logs).FileName = ""
            AdmLogs(Logs).Filesize = 0
            AdmLogs(Logs).FileGeneration = 0
            AdmLogs(Logs).NowGeneration = 0
        Next
        If Trim(Loc_LoggingININame) = "" Then
            Loc_LoggingININame = LoggingIniName_def
        End If
    End Sub

    Public Sub KSPReadLoggingIni()
        ' //  標準設定を「ログ環境定義ファイル」から読み込む．
        Dim RetVal As Integer
        Dim LogFiles As Integer
        Dim Log As Integer
        Dim LogFileSize As Long
        ' One 256-character buffer is reused for every string read; its Capacity is passed as the
        ' size, so longer ini values come back truncated.
        Dim wLoggingInf As New StringBuilder(256)
        Dim intUnitSize As Integer
        Dim Val_LoggingInfoINIFileName As String

        ' The ini path is taken from the application directory, not the working directory. If
        ' LogFiles is missing, GetPrivateProfileInt returns 0 and no slot is filled.
        Val_LoggingInfoINIFileName = My.Application.Info.DirectoryPath & "\" & Loc_LoggingININame

        'ログの定義ファイル名を取得
        LogFiles = GetPrivateProfileInt("LogFilesInfo", "LogFiles", 0, Val_LoggingInfoINIFileName)

        'ログ数分の実ログファイルIDを取得する。
        For Log = 1 To LogFiles
            ' Reads [LogIDName] keys Log1, Log2 and so on in order, and slot N of AdmLogs gets
            ' LogN. A missing key gives an empty IDName and leaves the slot unconfigured.
            RetVal = GetPrivateProfileString("LogIDName", "Log" & Log, "", wLoggingInf, Convert.ToUInt32(wLoggingInf.Capacity), Val_LoggingInfoINIFileName)
            AdmLogs(Log).IDName = wLoggingInf.ToString
            If AdmLogs(Log).IDName <> "" Then
                RetVal = GetPrivateProfileString(AdmLogs(Log).IDName, "FileName", "", wLoggingInf, Convert.ToUInt32(wLoggingInf.Capacity), Val_LoggingInfoINIFileName)
                AdmLogs(Log).FileName = wLoggingInf.ToString

                ' //----------------------------------------------------------------
                ' // 設定ログサイズを求める
                ' //----------------------------------------------------------------
                RetVal = GetPrivateProfileString(AdmLogs(Log).IDName, "LogUnit", "K", wLoggingInf, Convert.ToUInt32(wLoggingInf.Capacity), Val_LoggingInfoINIFileName)
                ' LogUnit defaults to K; KSPUnitToNum turns it into a byte multiplier.
                intUnitSize = KSPUnitToNum(wLoggingInf.ToString())

                ' The limit in bytes is multiplier × LogSize (default 1). For example, LogUnit M
                ' and LogSize 5 give 1048576 × 5 = 5242880. The multiplier is widened to Long
                ' first, so the product is computed as Long.
                LogFileSize = CLng(intUnitSize) * GetPrivateProfileInt(AdmLogs(Log).IDName, "LogSize", 1, Val_LoggingInfoINIFileName)

                AdmLogs(Log).Filesize = LogFileSize
                AdmLogs(Log).FileGeneration = GetPrivateProfileInt(AdmLogs(Log).IDName, "LogGeneration", 1, Val_LoggingInfoINIFileName)
                AdmLogs(Log).NowGeneration = GetPrivateProfileInt(AdmLogs(Log).IDName, "NowGeneration", 1, Val_LoggingInfoINIFileName)

                If (AdmLogs(Log).FileGeneration < AdmLogs(Log).NowGeneration) Or _
                   (AdmLogs(Log).NowGeneration < 1) Then
                    ' A saved NowGeneration outside 1..LogGeneration is reset to 1; for example,
                    ' LogGeneration 3 with NowGeneration 5 restarts at generation 1.
                    AdmLogs(Log).NowGeneration = 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Slot numbers into AdmLogs. Starting at 1 lines them up with the Log1..Log5 keys read from
    ''' the ini.
    ''' </summary>
    Public Enum GT_wLog
        Mainlog = 1
        ErrLog
        ComLog
        EventLog
        DebugLog
    End Enum

    ''' <summary>
    ''' Per-log settings: ini section name, base file name, size limit in bytes, number of
    ''' generations kept and the generation now being written.
    ''' </summary>
    Private Structure T_AdmLogs
        Public IDName As String
        Public FileName As String
        Public Filesize As Long
        Public FileGeneration As Integer
        Public NowGeneration As Integer
    End Structure

    ' //++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPLogManagement
    ' //    ログファイルの世代処理を行う
    ' //
    ' //++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub KSPLogManagement(ByRef LogID As Integer)
        ' When the current file has grown past Filesize, NowGeneration advances and wraps from
        ' FileGeneration back to 1, so generation 3 of 3 goes to 1. The new number is saved to the
        ' ini first. Then the target file is opened for Output and closed at once, which empties
        ' it so the next append starts a fresh file.
        Dim IniStatus As Integer
        Dim FNo As Integer
        Dim NowFilePath As String

        NowFilePath = My.Application.Info.DirectoryPath & "\" & AdmLogs(LogID).FileName & "-" & AdmLogs(LogID).NowGeneration & ".log"
        On Error GoTo Err_Process
        ' The test is strictly greater than, so a file exactly at the limit is not rotated.
        If FileLen(NowFilePath) > AdmLogs(LogID).Filesize Then
            AdmLogs(LogID).NowGeneration = AdmLogs(LogID).NowGeneration + 1
            If AdmLogs(LogID).NowGeneration > AdmLogs(LogID).FileGeneration Then
                AdmLogs(LogID).NowGeneration = 1
            End If
            '世代番号の更新
            IniStatus = KSPWrite_ini_LogGene(Loc_LoggingININame, LogID)
            ' //  ログファイル世代切り替え
            FNo = FreeFile()
            NowFilePath = My.Application.Info.DirectoryPath & "\" & AdmLogs(LogID).FileName & "-" & AdmLogs(LogID).NowGeneration & ".log"
            FileOpen(FNo, NowFilePath, OpenMode.Output)
            ' //  ログファイルのクローズ処理
            FileClose(FNo)
        End If
        Exit Sub
Err_Process:
        Resume Next
    End Sub
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //   Name   : KSPWrite_ini_LogGene
    ' //    世代番号をini ファイルに出力する．
    ' //
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Function KSPWrite_ini_LogGene(ByRef FileName As String, ByRef log_no As Integer) As Integer
        ' Writes slot log_no's NowGeneration under its IDName section, so KSPReadLoggingIni
        ' resumes on the same file after a restart. The result is the API's return value, nonzero
        ' when the write succeeded.
        Dim IniFilePath As String
        Dim IniStatus As Integer

        IniStatus = 0

        IniFilePath = My.Application.Info.DirectoryPath & "\" & FileName

        On Error GoTo Err_Process

        ' //  その上で該当ファイルのString を探し，世代番号を書き込む．
        IniStatus = WritePrivateProfileString(AdmLogs(log_no).IDName, "NowGeneration", CStr(AdmLogs(log_no).NowGeneration), _
                                              IniFilePath)
        Return IniStatus
Err_Process:
        Resume Next
    End Function

    ' //++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' //
    ' //  変換関数
    ' //
    ' //++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Function KSPUnitToNum(ByRef Unit As String) As Integer
        ' Matching is case-sensitive, so only upper-case B, K, M and G are recognised. G gives
        ' 1073741824, which still fits in an Integer.
        If Len(Unit) <> 1 Then
            ' An empty, multi-character or unknown unit is treated as kilobytes.
            KSPUnitToNum = 1024
        ElseIf Unit = "B" Then
            KSPUnitToNum = 1
        ElseIf Unit = "K" Then
            KSPUnitToNum = 1024
        ElseIf Unit = "M" Then
            KSPUnitToNum = 1024 * 1024
        ElseIf Unit = "G" Then
            KSPUnitToNum = 1024 * 1024 * 1024
        Else
            KSPUnitToNum = 1024
        End If
    End Function

    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' // 関数名  : KSPGet_SystemTimeForLOG
    ' // 機能    : ログレコードにidentityTimeを取得する
    ' // 作成日  : 2015/08/
    ' //+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private SystemTime As T_SystemTime
    ''' <summary>
    ''' Gives the current time in UTC, unlike Today and TimeOfDay, which are local.
    ''' </summary>
    Private Declare Sub GetSystemTime _
          Lib "kernel32" (ByRef lpSystemTime As T_SystemTime)
    Private Declare Sub Sleep _
          Lib "kernel32" (ByVal dwMilliseconds As Int32)
    Private Const C_MasterLogID As Integer = 1
    Private Const C_FatalLogID As Integer = 2
    ''' <summary>
    ''' Returns H:M:S:ms(counter) without zero padding, for example 9:5:3:7(12). It then advances a
    ''' shared counter that wraps from 50000 back to 1, so lines written in the same millisecond
    ''' still differ by counter.
    ''' </summary>
    Public Function KSPGet_SystemTimeForLOG() As String
        GetSystemTime(SystemTime)
        KSPGet_SystemTimeForLOG = CStr(SystemTime.wHour) & ":" & CStr(SystemTime.wMinute) & ":" & CStr(SystemTime.wSecond) & ":" & CStr(SystemTime.wMilliseconds) & "(" & CStr(Loc_LogCounter) & ")"
        Loc_LogCounter = Loc_LogCounter + 1
        If Loc_LogCounter > 50000 Then
            Loc_LogCounter = 1
        End If
    End Function

    ''' <summary>
    ''' Stays blank until KSPLoggingInfoInicial sets the default name; KSPWrite_ini_LogGene writes
    ''' back to this same file.
    ''' </summary>
    Private Loc_LoggingININame As String = ""
    ''' <summary>
    ''' Shared table read by every writer and changed by KSPLogManagement when a log rotates.
    ''' </summary>
    Private AdmLogs(GC_LogFiles_MAX) As T_AdmLogs
    Private Loc_LogCounter As Integer = 1

    ''INIFileを操作するAPI
    <DllImportAttribute("kernel32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Friend Function GetPrivateProfileString(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
                  <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String, _
                  <MarshalAs(UnmanagedType.LPTStr)> ByVal lpReturnedString As StringBuilder, _
                  ByVal nSize As UInteger, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function
    ''' <summary>
    ''' Returns nDefault when the section or key is absent, which is how the defaults in
    ''' KSPReadLoggingIni take effect.
    ''' </summary>
    <DllImportAttribute("kernel32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Function GetPrivateProfileInt(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
                   <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, ByVal nDefault As Integer, _
                   <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function
    <DllImportAttribute("kernel32", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Friend Function WritePrivateProfileString(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, _
                                                      <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, _
                                                      <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function
    '+++++++++++++++++++++++++++++++++++++++
    'ログ情報取得
    Public Function DoGetEventLogFName() As String
        ' Returns the full path of the EventLog slot's current generation, or an empty string when
        ' that log is not configured. A path fetched earlier can point at an older generation once
        ' the log rotates.
        Dim LogIDNum As Integer
        DoGetEventLogFName = ""
        LogIDNum = GT_wLog.EventLog
        If AdmLogs(LogIDNum).FileName = "" Then
            Exit Function
        End If
        'ログファイルのFullPath作成処理
        DoGetEventLogFName = My.Application.Info.DirectoryPath & "\" & AdmLogs(LogIDNum).FileName & "-" & AdmLogs(LogIDNum).NowGeneration & ".log"
    End Function

End Module
