''' <summary>
''' Dialog that turns the checked radio button into a mode and device pair, then stores both in
''' application settings and saves them on OK. Cancel closes without touching settings.
''' </summary>
Public Class frmDevice

    ''' <summary>
    ''' Analyzer and Simulate set the device to None. If no button is checked, the settings are
    ''' saved unchanged.
    ''' </summary>
    Private Sub SetMode()

        If rbMR320.Checked = True Then

            My.Settings.Mode = OpMode.Normal
            My.Settings.Device = Devices.MR320
        ElseIf rbMR330.Checked = True Then

            My.Settings.Mode = OpMode.Normal
            My.Settings.Device = Devices.MR330
        ElseIf rbAnalyze.Checked = True Then

            My.Settings.Mode = OpMode.Analyzer
            My.Settings.Device = Devices.None
        ElseIf rbSimulate.Checked = True Then

            My.Settings.Mode = OpMode.Simulate
            My.Settings.Device = Devices.None

        End If
        My.Settings.Save()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        SetMode()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The caller sees Abort from this path; the OK path sets no DialogResult.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
End Class
