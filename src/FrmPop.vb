''' <summary>
''' Shows a popup whose title and two message lines come from public fields set by the caller, and
''' re-reads them every second so later changes to the fields appear.
''' </summary>
Public Class FrmPop
    Public P_Title As String = ""
    Public P_Message1 As String = ""
    Public P_Message2 As String = ""

    Private Sub FrmPop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DispMessage()

        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub

    Private Sub DispMessage()
        Me.Text = P_Title
        LblMessage01.Text = P_Message1
        LblMessage02.Text = P_Message2

        ' Repaints at once and pumps pending messages, so the new text is drawn even while the
        ' caller keeps the UI thread busy.
        Me.Update()

        My.Application.DoEvents()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DispMessage()
    End Sub
End Class
