Imports Xunit

''' <summary>The logs that Logging.ini names, and SYSTEM.INI's LogLevel.</summary>
Public Class LoggingTests
    <Fact>
    Sub RecordsGoToTheNamedFileAndMoveToTheNextGenerationPastLogSize()
        Prepare()
        Dim LoggingIni As String = IO.Path.Combine(Folder, "Logging.ini")
        Dim Shipped As String = IO.File.ReadAllText(LoggingIni)
        Try
            IO.File.WriteAllText(LoggingIni, "[LogFilesInfo]" & vbCrLf & "LogFiles=1" & vbCrLf & "[LogIDName]" & vbCrLf & "Log1=Mainlog" & vbCrLf &
                                 "[Mainlog]" & vbCrLf & "FileName=Small" & vbCrLf & "LogUnit=B" & vbCrLf & "LogSize=10" & vbCrLf & "LogGeneration=2" & vbCrLf)
            KSPLoggingInit()
            KSPWrite_Master_Log(3, "first")
            Assert.EndsWith(" first" & vbCrLf, Text("Small-1.log"))
            Assert.Equal("", Text("Small-2.log"))
            Assert.Contains("NowGeneration=2", Text("Logging.ini"))

            KSPLoggingInit()
            KSPWrite_Master_Log(3, "second")
            Assert.EndsWith(" second" & vbCrLf, Text("Small-2.log"))
            Assert.Equal("", Text("Small-1.log"))
            Assert.Contains("NowGeneration=1", Text("Logging.ini"))
        Finally
            IO.File.WriteAllText(LoggingIni, Shipped)
            KSPLoggingInit()
        End Try
    End Sub

    <Fact>
    Sub TheErrorLogIsCreatedWithOneRecordForEachError()
        Prepare()
        Init()
        KSPWrite_Err_Log("DoSend", 5, 3)
        KSPWrite_Err_Log("DoGet", 6, 4, "B1IN")

        Dim Records() As String = IO.File.ReadAllLines(IO.Path.Combine(Folder, "Err-1.log"))
        Assert.EndsWith(";DoSend;ErrNumber=5;;SockState=3", Records(0))
        Assert.EndsWith(";DoGet;ErrNumber=6;;SockState=4;B1IN", Records(1))
        Assert.Equal(Folder & "\Event-1.log", DoGetEventLogFName())
    End Sub

    <Fact>
    Sub LogLevelInSystemIniLeavesOutTheLevelsAboveIt()
        Prepare("[SYSTEM]" & vbCrLf & "LogLevel=2" & vbCrLf)
        Init()
        KSPWrite_Master_Log(3, "detail")
        KSPWrite_Master_Log(2, "summary")
        Assert.DoesNotContain("detail", Text("Main-1.log"))
        Assert.Contains("summary", Text("Main-1.log"))

        Prepare()
        Init()
        KSPWrite_Master_Log(3, "detail")
        Assert.Contains("detail", Text("Main-1.log"))
    End Sub
End Class
