Imports Xunit

''' <summary>The logs that Logging.ini names, and SYSTEM.INI's LogLevel.</summary>
Public Class LoggingTests
    ''' <summary>
    ''' Logging.ini is overwritten with a one-log setup and restored in Finally, so later tests log
    ''' as shipped.
    ''' </summary>
    <Fact>
    Sub RecordsGoToTheNamedFileAndMoveToTheNextGenerationPastLogSize()
        Prepare()
        Dim LoggingIni As String = IO.Path.Combine(Folder, "Logging.ini")
        Dim Shipped As String = IO.File.ReadAllText(LoggingIni)
        Try
            ' A LogSize of 10 in unit B is exceeded by any single record, so each write moves the
            ' log on to the next generation.
            WriteMainlog("B", 10)
            KSPLoggingInit()
            KSPWrite_Master_Log(3, "first")
            Assert.EndsWith(" first" & vbCrLf, Text("Small-1.log"))
            ' The next generation's file already exists and is empty.
            Assert.Equal("", Text("Small-2.log"))
            Assert.Contains("NowGeneration=2", Text("Logging.ini"))

            KSPLoggingInit()
            KSPWrite_Master_Log(3, "second")
            Assert.EndsWith(" second" & vbCrLf, Text("Small-2.log"))
            ' With two generations the count wraps from 2 back to 1, and Small-1.log is emptied
            ' for reuse.
            Assert.Equal("", Text("Small-1.log"))
            Assert.Contains("NowGeneration=1", Text("Logging.ini"))

            ' An unknown unit counts as kilobytes, and gigabytes may pass 2 GB.
            For Each Unit As String In {"k", "G"}
                ' Small-1.log is removed so the check sees only the records of this pass.
                IO.File.Delete(IO.Path.Combine(Folder, "Small-1.log"))
                WriteMainlog(Unit, 2)
                KSPLoggingInit()
                ' Two kilobytes or two gigabytes hold both records, so the log does not move
                ' between them.
                KSPWrite_Master_Log(3, "third")
                KSPWrite_Master_Log(3, "fourth")
                Assert.Contains(" third" & vbCrLf, Text("Small-1.log"))
                Assert.EndsWith(" fourth" & vbCrLf, Text("Small-1.log"))
            Next
        Finally
            IO.File.WriteAllText(LoggingIni, Shipped)
            ' Re-reading the restored file points logging back at the usual logs.
            KSPLoggingInit()
        End Try
    End Sub

    Private Sub WriteMainlog(ByVal Unit As String, ByVal Size As Integer)
        ' One log, Mainlog, is written to Small-N.log with two generations.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "Logging.ini"), "[LogFilesInfo]" & vbCrLf & "LogFiles=1" & vbCrLf & "[LogIDName]" & vbCrLf & "Log1=Mainlog" & vbCrLf &
                             "[Mainlog]" & vbCrLf & "FileName=Small" & vbCrLf & "LogUnit=" & Unit & vbCrLf & "LogSize=" & Size & vbCrLf & "LogGeneration=2" & vbCrLf)
    End Sub

    <Fact>
    Sub TheErrorLogIsCreatedWithOneRecordForEachError()
        Prepare()
        Init()
        KSPWrite_Err_Log("DoSend", 5, 3)
        KSPWrite_Err_Log("DoGet", 6, 4, "B1IN")

        Dim Records() As String = IO.File.ReadAllLines(IO.Path.Combine(Folder, "Err-1.log"))
        ' A record ends with the routine name, ErrNumber, an empty field and SockState. A fourth
        ' argument is added as a final field.
        Assert.EndsWith(";DoSend;ErrNumber=5;;SockState=3", Records(0))
        Assert.EndsWith(";DoGet;ErrNumber=6;;SockState=4;B1IN", Records(1))
        Assert.Equal(Folder & "\Event-1.log", DoGetEventLogFName())
    End Sub

    <Fact>
    Sub LogLevelInSystemIniLeavesOutTheLevelsAboveIt()
        Prepare("[SYSTEM]" & vbCrLf & "LogLevel=2" & vbCrLf)
        Init()
        ' LogLevel=2 keeps level-2 records and drops level 3. Without the key, level 3 is kept.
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
