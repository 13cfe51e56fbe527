' Stand-in for WinSCP's console mode, as GCPOINTSET runs it (DoExecWinSCP):
'   WinSCP.exe /console /script=FILE /log=FILE
' It carries out the script's commands (option, open, lcd, cd, get, put, close, exit) against the
' GCPOINT device stand-in: a folder for each address under the devices folder, which the
' environment variable GCPOINT_DEVICES names (default: "devices" in the working folder, which
' DoExecWinSCP sets to the program's folder).
' A host key, where the device has one, is in the file "hostkey" of the device's folder.
' As in WinSCP, a command's arguments are split at spaces, and an argument that holds spaces is
' quoted. Each command and its outcome go to the log; the first failure stops it with exit code 1.
Module WinSCP
    Private Log As IO.StreamWriter

    Function Main(ByVal Args() As String) As Integer
        Dim ScriptFile As String = ""
        Dim LogFile As String = "WinSCP.log"
        For Each Arg As String In Args
            If Arg.StartsWith("/script=") Then ScriptFile = Arg.Substring(8)
            If Arg.StartsWith("/log=") Then LogFile = Arg.Substring(5)
        Next

        Dim Devices As String = Environment.GetEnvironmentVariable("GCPOINT_DEVICES")
        If String.IsNullOrEmpty(Devices) Then
            Devices = IO.Path.Combine(Environment.CurrentDirectory, "devices")
        End If

        Log = New IO.StreamWriter(LogFile, True)
        Try
            Return RunScript(IO.File.ReadAllLines(ScriptFile), Devices)
        Catch ex As Exception
            Write("Error: " & ex.Message)
            Return 1
        Finally
            Log.Close()
        End Try
    End Function

    Private Function RunScript(ByVal Lines() As String, ByVal Devices As String) As Integer
        Dim Device As String = Nothing
        Dim LocalDir As String = Environment.CurrentDirectory
        Dim RemoteDir As String = "/"

        For Each Line As String In Lines
            Line = Line.Trim()
            If Line = "" Then Continue For
            Write("> " & Line)
            Dim Parts As List(Of String) = Split(Line)
            Dim Command As String = Parts(0).ToLower()
            If Command <> "open" AndAlso Command <> "option" AndAlso Parts.Count > 2 Then
                Write("Error: too many parameters for command '" & Command & "'")
                Return 1
            End If
            Dim Argument As String = If(Parts.Count > 1, Parts(1), "")

            Select Case Command
                Case "option"
                    Write("Option accepted")
                Case "open"
                    Device = Connect(Parts, Devices)
                    If Device Is Nothing Then Return 1
                    RemoteDir = "/"
                Case "lcd"
                    LocalDir = Argument
                    Write("Local folder: " & LocalDir)
                Case "cd", "get", "put"
                    If Device Is Nothing Then
                        Write("Error: not connected")
                        Return 1
                    End If
                    If Command = "cd" Then
                        RemoteDir = If(Argument.StartsWith("/"), Argument, RemoteDir.TrimEnd("/"c) & "/" & Argument)
                        Write("Remote folder: " & RemoteDir)
                        Continue For
                    End If
                    Dim Remote As String = IO.Path.Combine(Device & RemoteDir, Argument)
                    Dim Local As String = IO.Path.Combine(LocalDir, Argument)
                    Dim Source As String = If(Command = "get", Remote, Local)
                    If Not IO.File.Exists(Source) Then
                        Write("Error: file not found: " & Argument)
                        Return 1
                    End If
                    IO.File.Copy(Source, If(Command = "get", Local, Remote), True)
                    Write(Argument & " copied")
                Case "close"
                    Device = Nothing
                    Write("Disconnected")
                Case "exit"
                    Return 0
                Case Else
                    Write("Error: unknown command " & Command)
                    Return 1
            End Select
        Next
        Return 0
    End Function

    ''' <summary>
    ''' open USER:PASS@ADDRESS -certificate="KEY": returns the device's folder, or Nothing when there
    ''' is no device at the address or its host key isn't the one given.
    ''' </summary>
    Private Function Connect(ByVal Parts As List(Of String), ByVal Devices As String) As String
        Dim Address As String = Parts(1).Substring(Parts(1).LastIndexOf("@"c) + 1)
        Dim Key As String = ""
        For Each Part As String In Parts
            If Part.StartsWith("-certificate=") Then Key = Part.Substring(13)
        Next

        Dim Device As String = IO.Path.Combine(Devices, Address)
        If Not IO.Directory.Exists(Device) Then
            Write("Connection failed: no answer from " & Address)
            Return Nothing
        End If
        Dim HostKeyFile As String = IO.Path.Combine(Device, "hostkey")
        If IO.File.Exists(HostKeyFile) Then
            Dim HostKey As String = IO.File.ReadAllText(HostKeyFile).Trim()
            If HostKey <> Key Then
                Write("Host key does not match the one given (" & Key & ").")
                Write("The server's host key: " & HostKey)
                Return Nothing
            End If
        End If
        Write("Connected to " & Address)
        Return Device
    End Function

    Private Function Split(ByVal Arguments As String) As List(Of String)
        Dim Parts As New List(Of String)
        For Each Part As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Arguments, "(?:""[^""]*""|[^ ])+")
            Parts.Add(Part.Value.Replace("""", ""))
        Next
        Return Parts
    End Function

    Private Sub Write(ByVal Text As String)
        Log.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & " " & Text)
    End Sub
End Module
