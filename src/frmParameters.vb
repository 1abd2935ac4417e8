''' <summary>
''' Edits the application settings for logging, chart axes, smoothing and sample interval, and, with
''' a sensor attached, calibrates a gear ratio and writes it into the sensor's registers. Each time
''' the form becomes visible it reloads My.Settings and fills the controls. Text-change and leave
''' handlers then parse each box into the public fields or tidy its text. OK copies the boxes and
''' fields back into My.Settings and saves them. The sensor object must be passed in through
''' SetMR330 before the form is shown; without one, position reads, calibration and device saving
''' are skipped. Calibration stays disabled until the access box matches a fixed code, and a timer
''' restores the Save button colours and clears the error label after an acknowledgement.
''' </summary>
Public Class frmParameters

    ''' <summary>
    ''' Sensor link set through SetMR330; Nothing means no sensor, and every access to it in this
    ''' form checks for Nothing first.
    ''' </summary>
    Dim MR330 As clsMR330ModBusTalker

    ''' <summary>
    ''' Holds seconds as typed, while the setting holds milliseconds: a stored 120000 is shown as
    ''' "120", parsed back to 120 and saved again as 120000.
    ''' </summary>
    Public LogTime As Integer = 2000
    Public SampleInterval As Double = 1
    Public HrdwrInterval As Double = 1
    ''' <summary>
    ''' No handler in this form assigns Trigger, PreTrigger or TriggerTimeout; OK saves PreTrigger
    ''' times 1000 and the other two unchanged.
    ''' </summary>
    Public Trigger As Double = 12
    Public PreTrigger As Double = 10
    Public TriggerTimeout As Double = 10
    ''' <summary>
    ''' Length per position count, pi * GearRatio / 13950; the default ratio 48.5508 gives about
    ''' 0.010934.
    ''' </summary>
    Public ScaleFactor As Double = 1
    Public GearRatio As Double = 48.5508
    Public YPosMin As Double = 0
    Public YPosMax As Double = 200
    Public YVeloMin As Double = 0
    Public YVeloMax As Double = 100
    Public YAccelMin As Double = -500
    Public YAccelMax As Double = +500
    Public SmoothingFactor As Integer = 50
    ''' <summary>
    ''' Cleared each time the form is shown and set when the mode radio buttons change, so it
    ''' reports only mode changes made during this showing.
    ''' </summary>
    Public RestartRequired As Boolean
    ''' <summary>
    ''' Either "Diameter" or "Actual", naming the box edited last; calibration uses it to pick which
    ''' value to compute from the other, and does neither while it is empty.
    ''' </summary>
    Private LastChanged As String
    Private ActualLength As Double
    ''' <summary>
    ''' Firmware version read at Load; 1106 or higher selects the user-register path when saving.
    ''' </summary>
    Private MR330_Version As Integer
    ''' <summary>
    ''' Keeps the last correct code so it is put back into the access box on the next showing; a
    ''' wrong entry does not change it.
    ''' </summary>
    Public AccessCode As String

    ''' <summary>
    ''' Calibration is disabled in every mode here; the live position count is only read in Normal
    ''' mode with a sensor attached.
    ''' </summary>
    Private Sub frmParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'fill the options in Operating Mode
        Select Case My.Settings.Mode
            Case OpMode.Normal
                'standard
                rbModeNormal.Checked = True
                grpBoxCalibrate.Enabled = False
                If MR330 IsNot Nothing Then
                    txtPosition.Text = MR330.R001_PositionCount
                End If
            Case OpMode.Analyzer
                rbModeAnalyzer.Checked = True
                grpBoxCalibrate.Enabled = False
            Case OpMode.Simulate
                rbModeSimulator.Checked = True
                grpBoxCalibrate.Enabled = False
        End Select

        ' Without a sensor the version stays 0, which would select the older save path, but saving
        ' exits early anyway.
        If MR330 Is Nothing Then Exit Sub

        MR330_Version = MR330.R404_Version_Int

    End Sub

    'Every time the DIalog is loaded, but only on change from invisible to visible
    Private Sub frmParameters_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' Runs only on becoming visible, so unsaved edits from an earlier showing are replaced by
        ' stored values.
        If Me.Visible = True Then
            ' The combo list depends on the device and must exist before an item can be selected
            ' below.
            FillSampleInterval()

            ' Reload drops in-memory changes that the Mode, Logo and FilePrefix handlers wrote
            ' directly into My.Settings after a Cancel.
            My.Settings.Reload()

            ' Setting the text fires txtLogTime_TextChanged, which is what fills the LogTime
            ' field.
            txtLogTime.Text = My.Settings.LogTime / 1000
            ' Firing txtGearRatio_TextChanged here sets GearRatio and makes LastChanged
            ' "Diameter", so a first Calibrate press computes the actual length.
            txtGearRatio.Text = My.Settings.GearRatio.ToString("0.00000")
            SampleInterval = My.Settings.SampleInterval
            ' SelectedItem only takes a string equal to an item. Example: 10.2 gives "10.20",
            ' which is in the Device 2 list, and 10 gives " 10" in the other list. With no equal
            ' item, nothing is selected.
            cbSampleInterval.SelectedItem = If(My.Settings.Device = Devices.MR330, SampleInterval.ToString("0.00"), SampleInterval.ToString.PadLeft(3))

            ' Each of these four assignments runs that box's TextChanged handler, which only
            ' normalises the text.
            txtSmoothPos.Text = My.Settings.SmoothPosition
            txtSmoothVelocity.Text = My.Settings.SmoothVelocity
            txtDeltaTime.Text = My.Settings.DeltaTime
            txtSGFilter.Text = My.Settings.SGFilter

            txtChartTitle.Text = My.Settings.ChartTitle
            txtComment.Text = My.Settings.Comment
            txtLocation.Text = My.Settings.Subject
            txtYPosMax.Text = My.Settings.YAxisPosMax
            txtYPosMin.Text = My.Settings.YAxisPosMin
            txtYVeloMax.Text = My.Settings.YAxisVeloMax
            txtYVeloMin.Text = My.Settings.YAxisVeloMin
            txtYAccelMax.Text = My.Settings.YAxisAccelMax
            txtYAccelMin.Text = My.Settings.YAxisAccelMin
            cbDisplayLogo.Checked = My.Settings.Logo
            txtFilePrefix.Text = My.Settings.FilePrefix


            ' Re-disabled on every showing; only a correct entry in the access box enables it
            ' again.
            grpBoxCalibrate.Enabled = False
            txtAccess.Text = AccessCode

            RestartRequired = False

        End If
    End Sub


    'Set the pointer for access to the Properties
    Public WriteOnly Property SetMR330 As clsMR330ModBusTalker
        Set(value As clsMR330ModBusTalker)
            ' Needed before the form is first shown, because Load reads the position and version
            ' through it.
            MR330 = value
        End Set
    End Property

    ''' <summary>
    ''' Text boxes are written as strings and converted to the settings' types, while log time,
    ''' sample interval and gear ratio come from the parsed fields.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Store the values in the settings for the next session
        My.Settings.ChartTitle = txtChartTitle.Text
        My.Settings.Comment = txtComment.Text
        My.Settings.Subject = txtLocation.Text

        My.Settings.YAxisPosMax = txtYPosMax.Text
        My.Settings.YAxisPosMin = txtYPosMin.Text
        My.Settings.YAxisVeloMax = txtYVeloMax.Text
        My.Settings.YAxisVeloMin = txtYVeloMin.Text
        My.Settings.YAxisAccelMax = txtYAccelMax.Text
        My.Settings.YAxisAccelMin = txtYAccelMin.Text
        My.Settings.SmoothPosition = txtSmoothPos.Text
        My.Settings.SmoothVelocity = txtSmoothVelocity.Text
        My.Settings.DeltaTime = txtDeltaTime.Text
        My.Settings.SGFilter = txtSGFilter.Text
        My.Settings.LogTime = LogTime * 1000
        My.Settings.SampleInterval = SampleInterval
        My.Settings.Trigger = Trigger
        My.Settings.GearRatio = GearRatio
        My.Settings.PreTrigger = (PreTrigger) * 1000
        My.Settings.TriggerTimeOut = (TriggerTimeout)
        ' Also persists the direct writes to Mode, Logo and FilePrefix made while the form was
        ' open.
        My.Settings.Save()

        'give a code back to the parent
        Me.DialogResult = Windows.Forms.DialogResult.OK
        'close the dialog
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cleared first so repeated showings do not add the list twice; the item strings must match
    ''' the formatting used when selecting in VisibleChanged.
    ''' </summary>
    Private Sub FillSampleInterval()

        cbSampleInterval.Items.Clear()

        If My.Settings.Device = Devices.MR330 Then

            ' Selection converts the string to a Double, so "10.20" becomes SampleInterval 10.2.
            cbSampleInterval.Items.Add("1.70")
            cbSampleInterval.Items.Add("3.40")
            cbSampleInterval.Items.Add("5.10")
            cbSampleInterval.Items.Add("10.20")
            cbSampleInterval.Items.Add("20.40")
            cbSampleInterval.Items.Add("50.10")
            cbSampleInterval.Items.Add("100.30")
            cbSampleInterval.Items.Add("200.60")

        ElseIf My.Settings.Device = Devices.MR320 Then

            ' Leading spaces right-align the numbers; " 10" still converts to 10 on selection.
            cbSampleInterval.Items.Add("  1")
            cbSampleInterval.Items.Add("  2")
            cbSampleInterval.Items.Add("  5")
            cbSampleInterval.Items.Add(" 10")
            cbSampleInterval.Items.Add(" 20")
            cbSampleInterval.Items.Add(" 50")
            cbSampleInterval.Items.Add("100")

        Else
            ' Any device other than the two named ones gets the same list as MR320.
            cbSampleInterval.Items.Add("  1")
            cbSampleInterval.Items.Add("  2")
            cbSampleInterval.Items.Add("  5")
            cbSampleInterval.Items.Add(" 10")
            cbSampleInterval.Items.Add(" 20")
            cbSampleInterval.Items.Add(" 50")
            cbSampleInterval.Items.Add("100")
        End If

    End Sub

    ''' <summary>
    ''' Nothing is saved here; direct writes to My.Settings by the handlers stay in memory until the
    ''' next showing reloads them.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke; unparsable text leaves LogTime at its previous value.
    ''' </summary>
    Private Sub txtLogTime_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLogTime.TextChanged
        Dim parseLogTime As Double
        'if input does not parse then idicate this with an error message and return
        If Double.TryParse(txtLogTime.Text, parseLogTime) = False Then
            lblTimeMinutes.Text = "Bad Entry!"
            Exit Sub
        End If

        ' CInt rounds to the nearest whole number, with halves going to the even one: 2.5 becomes
        ' 2, 3.5 becomes 4.
        LogTime = CInt(parseLogTime)
    End Sub

    ''' <summary>
    ''' The value is clamped but the text is left alone: typing "500" sets GearRatio to 200 while
    ''' the box still shows 500.
    ''' </summary>
    Private Sub txtGearRatio_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtGearRatio.TextChanged

        Dim parsedValue As Double

        If Not Double.TryParse(txtGearRatio.Text, parsedValue) Then
            lbltxtError.Text = "Bad Entry!"
            Exit Sub
        End If

        If parsedValue < 0.1 Then parsedValue = 0.1
        If parsedValue > 200d Then parsedValue = 200d

        GearRatio = parsedValue
        lbltxtError.Text = ""
        LastChanged = "Diameter"

    End Sub

    ''' <summary>
    ''' Marks the actual length as the last edited value, so the next Calibrate press derives the
    ''' gear ratio from it.
    ''' </summary>
    Private Sub txtActualLength_TextChanged(sender As Object, e As System.EventArgs) Handles txtActualLength.TextChanged
        Dim parsedValue As Double
        Dim tempValue As Double

        If Not Double.TryParse(txtActualLength.Text, parsedValue) Then
            lbltxtError.Text = "Bad Entry!"
            Exit Sub
        End If

        If parsedValue < 0.1 Then tempValue = 0.1
        If parsedValue > 5000d Then tempValue = 5000d

        ActualLength = parsedValue
        lbltxtError.Text = ""
        LastChanged = "Actual"

    End Sub

    'Calibrate button pressed get ActualLength
    Private Sub btnCalibrate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalibrate.Click

        ' Takes a fresh position count and derives either the actual length or the gear ratio,
        ' then rejects ratios outside 48 to 49 and restores the earlier values.
        Dim CurrentValue As Double
        Dim ActualLengthValue As Double
        Dim CalculatedGearRatio As Double
        Dim DiameterString As String
        Dim oldScaleFactor As Double

        If MR330 Is Nothing Then Exit Sub

        'get the latest from the sensor
        txtPosition.Text = MR330.R001_PositionCount

        ' Unparsable position text counts as 0.
        If Double.TryParse(txtPosition.Text, CurrentValue) Then
            CurrentValue = txtPosition.Text
        Else
            CurrentValue = 0
        End If

        oldScaleFactor = ScaleFactor
        ' Saved so an out-of-range result can put the earlier gear ratio text back.
        DiameterString = txtGearRatio.Text


        If LastChanged = "Diameter" Then
            ' calculate the current actual length from the Diameter text box
            ' write actual length to the text box
            ScaleFactor = Math.PI * GearRatio / 13950
            ' Example: count 10000 with ratio 48.5508 gives 109.3382; writing this box fires its
            ' handler, which sets LastChanged to "Actual", so the next press goes the other way.
            txtActualLength.Text = (CurrentValue * ScaleFactor).ToString("0.0000")
        ElseIf LastChanged = "Actual" Then
            'calculate the GearRatio from the ActualLength with the formula
            'and write Gear ratio to the text box
            ActualLengthValue = txtActualLength.Text
            ' Inverse of the scale formula: length 109.3382 at count 10000 gives about 48.5508. A
            ' count of 0 with a nonzero length gives infinity, which then fails the range check.
            CalculatedGearRatio = ActualLengthValue * 13950 / (CurrentValue * Math.PI)
            ' Writing the box runs the gear ratio handler, which clamps and sets LastChanged back
            ' to "Diameter"; the next line then replaces its clamped value with the raw result.
            txtGearRatio.Text = CalculatedGearRatio.ToString("0.00000")
            GearRatio = CalculatedGearRatio
            ScaleFactor = Math.PI * GearRatio / 13950
        End If

        'Show Message when outside usual parameters
        If (GearRatio < 48) Or (GearRatio > 49) Then
            MsgBox("Calibration value is outside expected range." _
                + vbCrLf + "Please redo Calibration Cycle.", 0, "Procedure Error")

            'Reset all the values to their original value
            ScaleFactor = oldScaleFactor
            ' Restoring the text re-runs the gear ratio handler, so GearRatio and LastChanged
            ' follow the old text.
            txtGearRatio.Text = DiameterString
            ' An empty box makes its handler show "Bad Entry!", which the next line overwrites.
            txtActualLength.Text = ""
            lbltxtError.Text = "Bad Cal. value"
            ' The timer's tick clears this label again.
            tmrAcknowledge.Start()

        End If

    End Sub

    Private Sub cbSampleInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSampleInterval.SelectedIndexChanged
        ' The item string is converted implicitly: "  5" gives 5 and "50.10" gives 50.1.
        SampleInterval = cbSampleInterval.SelectedItem
    End Sub

    ''' <summary>
    ''' Accepted values are rounded in the box. Out-of-range values zero the field but keep the
    ''' typed text, and OK saves that text.
    ''' </summary>
    Private Sub txtYPosMin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYPosMin.Leave
        Dim parseValue As Double

        If Double.TryParse(txtYPosMin.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= -180 And parseValue <= 15 Then
            txtYPosMin.Text = CInt(parseValue).ToString
            YPosMin = parseValue
        Else
            YPosMin = 0
        End If
        CheckScaleInput(txtYPosMin.Text, txtYPosMax.Text)
    End Sub

    Private Sub txtYPosMax_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYPosMax.Leave
        Dim parseValue As Double

        If Double.TryParse(txtYPosMax.Text, parseValue) = False Then Exit Sub

        'limit the size of the value
        If parseValue >= 0 And parseValue <= 180 Then
            txtYPosMax.Text = CInt(parseValue).ToString
            YPosMax = parseValue
        Else
            YPosMax = 0
        End If

        CheckScaleInput(txtYPosMin.Text, txtYPosMax.Text)
    End Sub

    ''' <summary>
    ''' Only the simulator and analyzer buttons are wired; checking Normal unchecks one of them when
    ''' they share a container, and that event then finds Normal checked.
    ''' </summary>
    Private Sub rbMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbModeSimulator.CheckedChanged, rbModeAnalyzer.CheckedChanged
        If rbModeNormal.Checked Then
            My.Settings.Mode = OpMode.Normal
        ElseIf rbModeAnalyzer.Checked Then
            My.Settings.Mode = OpMode.Analyzer
        ElseIf rbModeSimulator.Checked Then
            My.Settings.Mode = OpMode.Simulate
        End If
        RestartRequired = True
    End Sub

    ''' <summary>
    ''' Written straight into My.Settings; it only persists through a later Save, such as the one OK
    ''' performs.
    ''' </summary>
    Private Sub txtFilePrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilePrefix.TextChanged
        My.Settings.FilePrefix = txtFilePrefix.Text
    End Sub

    ''' <summary>
    ''' Within range the text is rounded to a whole number; outside it is left as typed. No field
    ''' changes here, because OK saves the text.
    ''' </summary>
    Private Sub txtYVeloMin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYVeloMin.Leave
        Dim parseValue As Double

        If Double.TryParse(txtYVeloMin.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= -200 And parseValue <= 100 Then
            txtYVeloMin.Text = CInt(parseValue).ToString
        End If
        CheckScaleInput(txtYVeloMin.Text, txtYVeloMax.Text)
    End Sub

    Private Sub txtYVeloMax_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYVeloMax.Leave
        Dim parseValue As Double

        If Double.TryParse(txtYVeloMax.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= -100 And parseValue <= 200 Then
            txtYVeloMax.Text = CInt(parseValue).ToString
        End If
        CheckScaleInput(txtYVeloMin.Text, txtYVeloMax.Text)
    End Sub

    Private Sub txtYAccelMin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYAccelMin.Leave
        Dim parseValue As Double

        If Double.TryParse(txtYAccelMin.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= -2000 And parseValue <= 100 Then
            txtYAccelMin.Text = CInt(parseValue).ToString
        End If
        CheckScaleInput(txtYAccelMin.Text, txtYAccelMax.Text)
    End Sub

    Private Sub txtYAccelMax_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtYAccelMax.Leave
        Dim parseValue As Double

        If Double.TryParse(txtYAccelMax.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= -100 And parseValue <= 1000 Then
            txtYAccelMax.Text = CInt(parseValue).ToString
        End If
        CheckScaleInput(txtYAccelMin.Text, txtYAccelMax.Text)
    End Sub

    Private Sub cbDisplayLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDisplayLogo.CheckedChanged
        My.Settings.Logo = cbDisplayLogo.Checked
    End Sub


    ''' <summary>
    ''' Only warns, changing nothing: a range of 0 to 5 gives a difference of 5, below 10, and shows
    ''' the message. The difference is taken from the strings by implicit conversion.
    ''' </summary>
    Private Sub CheckScaleInput(ByVal min As String, ByVal max As String)

        Dim minValue As Double
        Dim maxValue As Double
        Dim delta As Double

        If Double.TryParse(min, minValue) And Double.TryParse(max, maxValue) Then
            delta = max - min
            If delta < 10 Then
                MsgBox("Maximum Axis value must be larger then Minimum Axis value", 0, "Input Error")
            End If
        End If

    End Sub

    ''' <summary>
    ''' In-range text is rewritten in canonical form, for example "007" becomes "7"; out-of-range
    ''' numbers stay as typed.
    ''' </summary>
    Private Sub txtSmoothPos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmoothPos.TextChanged
        Dim parseValue As Integer

        If Integer.TryParse(txtSmoothPos.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= 1 And parseValue <= 100 Then
            txtSmoothPos.Text = parseValue.ToString
        End If
    End Sub

    Private Sub txtSmoothVelocity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSmoothVelocity.TextChanged
        Dim parseValue As Integer

        If Integer.TryParse(txtSmoothVelocity.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= 1 And parseValue <= 50 Then
            txtSmoothVelocity.Text = parseValue.ToString
        End If
    End Sub

    Private Sub txtDeltaTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeltaTime.TextChanged
        Dim parseValue As Integer

        If Integer.TryParse(txtDeltaTime.Text, parseValue) = False Then Exit Sub
        'limit the size of the value
        If parseValue >= 1 And parseValue <= 20 Then
            txtDeltaTime.Text = parseValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' Writes the gear ratio times 100000 to the sensor and confirms by reading it back; for
    ''' example 48.5508 is sent as about 4855080.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim CV_out As String
        Dim CV_int As Integer
        Dim Register As Double
        Dim CV_New As Integer

        If MR330 Is Nothing Then Exit Sub

        'Gear ratio scaled by 100000; a box that does not hold a number (flagged "Bad Entry!") saves nothing
        If Not Double.TryParse(txtGearRatio.Text, Register) Then Exit Sub
        Register = txtGearRatio.Text * 100000

        CV_out = Register.ToString

        ' Newer firmware stores the value in user registers saved with FC57; older firmware uses
        ' the set-point register saved with FC52.
        If MR330_Version >= 1106 Then
            MR330.R380_USER0 = CV_out

            'Setup a new value
            Register = 4440422.9122638805


            'Drops a decimal from the input which then saves an innacurate value
            MR330.R384_USER1 = Register.ToString("0")
            MR330.R388_USER2 = "1"
            MR330.R38C_USER3 = "2"


            'Save to EEProm
            System.Threading.Thread.Sleep(10)
            ' The pauses give the sensor time to accept the writes and finish storing before the
            ' read-back.
            MR330.FC57_SaveUserVars()
            'set a reading delay for the MR330, it needs some time
            System.Threading.Thread.Sleep(250)
            'Read back form EEProm
            CV_New = MR330.R380_USER0

            ' Only a matching read-back turns the button green; a mismatch gives no feedback.
            If CV_New = CInt(CV_out) Then
                'write some good vibes into the GUI
                btnSave.BackColor = Color.Green
                btnSave.ForeColor = Color.White
                'start a ticket to be used for the delay
                tmrAcknowledge.Start()
            End If

        Else
            ' Older path: the same scaled value goes to the set-point register instead.
            MR330.R230_SetPoint1_ON = CV_out
            'Save to EEProm
            MR330.FC52_SaveEEPROM()
            'set a reading delay for the MR330, it needs some time
            System.Threading.Thread.Sleep(250)
            'Read back form EEProm
            CV_int = MR330.R230_SetPoint1_ON

            If CV_int = CInt(CV_out) Then
                'write some good vibes into the GUI
                btnSave.BackColor = Color.Green
                btnSave.ForeColor = Color.White
                'start a ticket to be used for the delay
                tmrAcknowledge.Start()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Even values are raised to the next odd one before the range check: "8" shows "9", while "24"
    ''' becomes 25, fails the check and stays as typed.
    ''' </summary>
    Private Sub txtSGFilter_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSGFilter.Leave
        Dim parseValue As Integer
        Dim Modulo As Integer

        If Integer.TryParse(txtSGFilter.Text, parseValue) = False Then Exit Sub
        'find value if even
        Math.DivRem(parseValue, 2, Modulo)
        'if value is even then set it one higher to make it uneven
        If Modulo = 0 Then parseValue += 1
        'limit the size of the value
        If (parseValue >= 5 And parseValue <= 23) Or parseValue = 0 Then
            txtSGFilter.Text = parseValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' A match enables calibration and colours the box green; without a sensor the box is emptied,
    ''' which re-enters this handler and turns it white.
    ''' </summary>
    Private Sub txtAccess_TextChanged(sender As Object, e As System.EventArgs) Handles txtAccess.TextChanged

        'use the current value for access
        If txtAccess.Text = "ACCESS_CODE_PLACEHOLDER" Then
            'enable calibration with passcode only if the sensor is connected to the PC
            grpBoxCalibrate.Enabled = True
            txtAccess.BackColor = Color.Green
            txtAccess.ForeColor = Color.White

            If MR330 Is Nothing Then
                MsgBox("Acces Code is correct." +
                       vbCrLf + "Calibration is only possible when the Sensor is properly connected.", MsgBoxStyle.OkOnly, "Sensor is missing")
                grpBoxCalibrate.Enabled = False
                txtAccess.Text = ""
            End If
            'reset Access attenpt
            AccessCode = txtAccess.Text
        ElseIf txtAccess.Text.Length > 0 Then
            ' Any other non-empty text is shown red and leaves calibration as it was.
            txtAccess.BackColor = Color.OrangeRed
            txtAccess.ForeColor = Color.White
        Else
            txtAccess.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Stops at the first tick, so each acknowledgement is shown once; the Calibrate button's
    ''' colours serve as the default look.
    ''' </summary>
    Private Sub tmrAcknowledge_Tick(sender As Object, e As System.EventArgs) Handles tmrAcknowledge.Tick
        tmrAcknowledge.Stop()
        'exit the Accpetance mode
        'restore colors to original
        btnSave.BackColor = btnCalibrate.BackColor
        btnSave.ForeColor = btnCalibrate.ForeColor
        lbltxtError.Text = ""
    End Sub
End Class
