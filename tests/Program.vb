Imports System.Windows.Forms

''' <summary>
''' Runs the program as My.Application does, in the folder where the build laid GCPOINTSET.exe and
''' the stand-ins, with a device folder of the test's own.
''' </summary>
Friend Module Program
    Public ReadOnly Folder As String = KSPMyAppDir()
    Public Devices As String
    Public ReadOnly Property Device As String
        Get
            Return IO.Path.Combine(Devices, "127.0.0.1", "home", "gcuser", "files")
        End Get
    End Property

    ''' <summary>Starts afresh: the given SYSTEM.INI, no logs or fetched files, a new device.</summary>
    Sub Prepare(Optional ByVal SystemIni As String = "[IP]" & vbCrLf & "IP_GCPOINT=127.0.0.1" & vbCrLf)
        If Devices IsNot Nothing Then IO.Directory.Delete(Devices, True)
        For Each Pattern As String In {"*.log", "TMP.TXT", "SCPLOG.TXT"}
            For Each Found As String In IO.Directory.GetFiles(Folder, Pattern)
                IO.File.Delete(Found)
            Next
        Next
        If IO.Directory.Exists(IO.Path.Combine(Folder, "outbox")) Then IO.Directory.Delete(IO.Path.Combine(Folder, "outbox"), True)
        IO.File.WriteAllText(IO.Path.Combine(Folder, "SYSTEM.INI"), SystemIni)

        Devices = IO.Path.Combine(IO.Path.GetTempPath(), "gcpoint-devices-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Device)
        IO.File.Copy(IO.Path.Combine(Folder, "devices", "127.0.0.1", "home", "gcuser", "files", "TMP.TXT"), IO.Path.Combine(Device, "TMP.TXT"))
        Environment.SetEnvironmentVariable("GCPOINT_DEVICES", Devices)
        Environment.CurrentDirectory = Folder
    End Sub

    Function Text(ByVal Name As String) As String
        Return IO.File.ReadAllText(IO.Path.Combine(Folder, Name))
    End Function

    ''' <summary>
    ''' Shows the main window, as My.Application does, and calls Answer once for each window that
    ''' opens over it (the address dialog, a message box) while that window waits.
    ''' </summary>
    Function StartMainWindow(ByVal Answer As Action(Of Form)) As frmGCPOINTSET
        Dim Answered As New List(Of Form)
        Dim OnIdle As EventHandler =
            Sub()
                For Each Window As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf Window Is frmGCPOINTSET OrElse TypeOf Window Is FrmPop OrElse Answered.Contains(Window) Then Continue For
                    Answered.Add(Window)
                    Answer(Window)
                Next
            End Sub
        AddHandler Application.Idle, OnIdle
        Try
            Dim Main As New frmGCPOINTSET
            Main.Show()
            Return Main
        Finally
            RemoveHandler Application.Idle, OnIdle
        End Try
    End Function

    ''' <summary>Types the address and host key into the address dialog and presses 接続確認.</summary>
    Sub CheckDevice(ByVal Dialog As FrmGCointIP, ByVal Address As String, Optional ByVal HostKey As String = "")
        Dim Parts() As String = Address.Split("."c)
        Dialog.txtIPGCPOINT1.Text = Parts(0)
        Dialog.txtIPGCPOINT2.Text = Parts(1)
        Dialog.txtIPGCPOINT3.Text = Parts(2)
        Dialog.txtIPGCPOINT4.Text = Parts(3)
        Dialog.txtHOSTKEY.Text = HostKey
        Dialog.btnCheckIP.PerformClick()
    End Sub

    ''' <summary>
    ''' The main window, opened through a device check of 127.0.0.1. A failed check is answered No
    ''' and the dialog closed, so the main window stays hidden.
    ''' </summary>
    Function OpenMainWindow() As frmGCPOINTSET
        Return StartMainWindow(
            Sub(Window)
                Dim Dialog As FrmGCointIP = TryCast(Window, FrmGCointIP)
                If Dialog Is Nothing Then
                    Window.DialogResult = DialogResult.No
                    Return
                End If
                CheckDevice(Dialog, "127.0.0.1")
                If Dialog.DialogResult <> DialogResult.OK Then Dialog.btnClose.PerformClick()
            End Sub)
    End Function
End Module
