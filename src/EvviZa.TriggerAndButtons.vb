' Form part that handles button and menu clicks, copies serial traffic events from MR330 into
' status labels, and defines a trigger helper class. The test menu item writes a fixed set of
' logging and axis settings, saves them, reloads and shows them, then empties the three chart
' series before ChartSetup. clsTrigger keeps the armed, triggered and processing flags, and it
' keeps the deadline that CheckTrigger tests after SetTriggerON has set it.
Partial Public Class EvviZa
    Inherits System.Windows.Forms.Form

    Private d As Integer

    Private Sub TestAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.LogTime = 25000
        ' With LogTime at 25000 this gives a PreTrigger of 12500, half the log time.
        My.Settings.PreTrigger = My.Settings.LogTime / 2
        My.Settings.Trigger = 400
        My.Settings.YAxisPosMax = 1000
        My.Settings.YAxisPosMin = 0
        My.Settings.Save()
        LoadParameters()
        DispParamValues()
        SeriesPosition.Points.Clear()
        SeriesAccel.Points.Clear()
        SeriesVelocity.Points.Clear()
        ChartSetup()
    End Sub

    Private Sub btnZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZero.Click
        If MsgBox("Do you want to Zero?", MsgBoxStyle.YesNo, "CAUTION") = MsgBoxResult.Yes Then
            ' The position is set to zero only after the user confirms with Yes.
            MR330.R100_PositionSet = 0
        End If
    End Sub

    Private Sub btnRedraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedraw.Click
        CalculateAndDrawGraph()
    End Sub

    Private Sub MR330_AckNack(ByVal AckStrg As String, ByVal Errnum As Integer) Handles MR330.AckNack
        lblErrorString.Text = AckStrg
    End Sub

    Private Sub MR330_ReceiveString(ByVal SerialStrg As String) Handles MR330.ReceiveString
        lblReceive.Text = SerialStrg
    End Sub

    Private Sub MR330_SendString(ByVal SerialStrg As String) Handles MR330.SendString
        lbltransmit.Text = SerialStrg
    End Sub

    Private Class clsTrigger
        Public TimeOccurred As DateTime
        Public Countdown As Integer
        Public ProcessData As Boolean
        Public Processing As Boolean
        Public Triggered As Boolean
        Public Armed As Boolean
        Public Timeout As Integer
        Public StartLevel As Double
        Private TriggerTime As DateTime

        Public Function GetTimeString() As String
            ' Minutes and seconds are padded to two digits but the hour is not, so 9:05:07 is a
            ' possible result.
            Return TimeOccurred.Hour & ":" & TimeOccurred.Minute.ToString.PadLeft(2, "0"c) & ":" & TimeOccurred.Second.ToString.PadLeft(2, "0"c)
        End Function

        Public Function CheckTrigger(ByVal LogTime As Integer) As Boolean
            ' Until SetTriggerON runs, TriggerTime holds the default DateTime.MinValue, so this
            ' returns True.
            If Now > TriggerTime Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Sub SetupTrigger(ByVal StrtLevel As Double, ByVal TrigLevel As Double, ByVal Timeout As Integer, ByVal PreTrigger As Integer)
            ' Triggered is left unchanged here, so an earlier trigger must be cleared with Clear.
            Armed = False
            Processing = False
            ProcessData = False
            StartLevel = StrtLevel
        End Sub

        Public Sub SetTriggerON(ByVal logTime As Integer, ByVal SampleInterval As Double)
            ' This is the number of samples in the log time, so 25000 with an interval of 10 gives
            ' 2500.
            Countdown = CInt(logTime / SampleInterval)
            TimeOccurred = Now
            TriggerTime = Now
            ' logTime is in milliseconds, so 25000 puts the deadline 25.5 seconds after now.
            TriggerTime = TriggerTime.AddSeconds(logTime / 1000 + 0.5)
            Triggered = True
            Armed = False
        End Sub

        Public Sub Clear()
            Processing = False
            ProcessData = False
            Triggered = False
            Armed = False
        End Sub
    End Class

    Private Delegate Sub SetTextCallback(ByVal Data() As Integer, ByVal NumPoints As Integer)

End Class
