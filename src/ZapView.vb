' Drives a connected device through the MR330 talker from one form. When the form is shown, it
' starts a polling timer, binds the parameter grid and works out counts per degree from the
' resolution register. On each tmrGetPos tick it reads position, status and level into the gauge,
' text boxes and level bar. The first tick after a 1000 ms start hides the save button and
' switches polling to 250 ms. The other tabs read and write single registers by button, fill the
' error list and hand the talker to the save, load and report helpers. Checking cbFTest stops
' polling, changes the operating mode and starts measuring. Results come back through
' PacketCounter, possibly on another thread, and are passed to the UI thread before they are
' displayed.
Imports System.Windows.Forms.ControlStyles
Imports System.Drawing.Drawing2D
Imports System.Threading

Imports System.Math


Public Class ZapView

    ''' <summary>
    ''' WithEvents wires MR330_PacketCounter to this object. It must be assigned before the form
    ''' becomes visible or closes, because both handlers read it straight away.
    ''' </summary>
    Public WithEvents MR330 As clsMR330ModBusTalker

    Private REF, VScale As Single
    Dim MaxStatus As Integer

    ''' <summary>
    ''' Set once the form has been shown while connected; until then tbSysInfo_Enter does nothing.
    ''' </summary>
    Private PageReady As Boolean
    ''' <summary>
    ''' Counts per turn, chosen in ZapView_VisibleChanged; SetGauge folds the position by this value
    ''' and then divides by divider.
    ''' </summary>
    Private Resolution As Integer
    Private divider As Double
    ''' <summary>
    ''' True while the F-test runs; FormClosing refuses to close while it is set.
    ''' </summary>
    Private EngMode As Boolean

    ''' <summary>
    ''' While the F-test runs, the first close is cancelled. Unchecking cbFTest stops the test
    ''' through cbFTest_CheckStateChanged, and StopFtest then runs a second time, so the user has to
    ''' close again. Operating mode 0 is written on every close attempt, cancelled or not.
    ''' </summary>
    Private Sub ZapView_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If EngMode Then
            cbFTest.Checked = False
            e.Cancel = True

            StopFtest()

        End If

        MR330.R105_OperatingMode = 0

    End Sub

    Private Sub ZapView_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' With no connection the tab control is disabled and nothing else, including polling, is
        ' started.
        If Not MR330.IsConnected Then
            tbMainCtrl.Enabled = False
            Exit Sub
        End If

        ' VisibleChanged also fires when the form is hidden; only showing goes on.
        If Not Me.Visible Then Exit Sub

        PageReady = True

        ' Starting at 1000 ms lets tmrGetPos_Tick recognise this as the first tick and move to 250
        ' ms.
        tmrGetPos.Interval = 1000
        tmrGetPos.Start()

        BuildStatusView()
        Application.DoEvents()

        DataGridView1.DataSource = MR330.ListCommands

        ' A reading of 13 is 8192 counts a turn; any other, 14 included, is 16384, as the main
        ' window takes it.
        Select Case CInt(MR330.R137_Resolution)

            Case 13

                Resolution = 8192

            Case Else

                Resolution = 16384

        End Select

        ' Counts per degree: 8192 / 360 = 22.76, and 16384 / 360 = 45.51.
        divider = Resolution / 360


    End Sub

    Private Sub FillSysInfo()

        ' The three label lines pair up with the three vbCrLf-separated values on the next line.
        lblModelDescription.Text = "Model:" & vbCrLf & "Serial No:" & vbCrLf & "Version:"
        lblModelInfo.Text = MR330.R400_DeviceName & vbCrLf & MR330.R408_SerialNumber & vbCrLf & MR330.R404_Version
        txtPosition.Text = MR330.R001_PositionCount

        UpdateDirection()


    End Sub

    Private Sub tbSysInfo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSysInfo.Enter

        If Not PageReady Then
            Exit Sub
        End If

        If tbMainCtrl.TabIndex = 0 Then FillSysInfo()

        tmrGetPos.Start()

    End Sub

    ''' <summary>
    ''' Double.Parse only checks the text: bad input exits before polling stops or anything is
    ''' written, and on success the raw text, not the parsed number, is sent to R100. The save
    ''' button is shown even when parsing fails.
    ''' </summary>
    Private Sub btnSetPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPosition.Click

        btnSetEEPROM.Visible = True

        Dim NewPosition As Double

        Try

            NewPosition = Double.Parse(txtSetPosition.Text)

        Catch ex As Exception

            Exit Sub

        End Try

        ' Polling is stopped around the write, with 100 ms pauses on both sides, and restarted at
        ' whatever interval it had, so the save button stays visible.
        tmrGetPos.Stop()

        Threading.Thread.Sleep(100)

        MR330.R100_PositionSet = txtSetPosition.Text

        Threading.Thread.Sleep(100)

        tmrGetPos.Start()


    End Sub

    Private Sub tmrGetPos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGetPos.Tick

        ' An interval of 1000 marks the first tick after VisibleChanged or btnDiarep_Click; that
        ' tick hides the save button, and later ticks run every 250 ms.
        If tmrGetPos.Interval = 1000 Then
            btnSetEEPROM.Visible = False
            tmrGetPos.Interval = 250
        End If

        SetGauge()
        UpdateSysStatus()

    End Sub

    Private Sub SetGauge()

        ' SetGauge and UpdateSysStatus then read Position, Sys_Stat and Sys_Level from the talker
        ' after this request.
        MR330.R000_Pos_Stat_Lvl_Async()

        Dim Pos As Single
        Dim Pos2 As Single

        Pos = MR330.Position

        txtPosition.Text = Pos.ToString("0")

        ' IEEERemainder folds Pos into ±Resolution/2, so the result can be negative. With
        ' Resolution 8192 and divider 22.76, Pos 6000 gives 6000 - 8192 = -2192, / 22.76 = -96.3,
        ' and the next line makes it 263.7.
        Pos2 = CSng(IEEERemainder(Pos, Resolution) / divider)

        If Pos2 < 0 Then Pos2 = Pos2 + 360

        AGauge1.Value = Pos2

    End Sub

    Private Sub UpdateSysStatus()

        txtSysStat.Text = CStr(MR330.Sys_Stat)

        ' The talker's default indexer, given the status code, yields the text shown in the label.
        lblStatusDemo.Text = MR330(CShort(MR330.Sys_Stat))

        Dim Level As Int32

        Level = MR330.Sys_Level

        ' Only the upper end is clamped, because setting a ProgressBar Value above Maximum throws.
        If Level > pbarLevel.Maximum Then Level = pbarLevel.Maximum

        pbarLevel.Value = Level

        ' Bands: below 350 red, above 520 yellow, 350 to 520 inclusive green; for example 520 is
        ' green and 521 is yellow.
        If Level < 350 Then

            pbarLevel.ForeColor = Color.Red

        ElseIf Level > 520 Then

            pbarLevel.ForeColor = Color.Yellow

        Else

            pbarLevel.ForeColor = Color.Green

        End If

    End Sub
    ''' <summary>
    ''' Leaving the tab stops polling; tbSysInfo_Enter starts it again.
    ''' </summary>
    Private Sub tbSysInfo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSysInfo.Leave

        tmrGetPos.Stop()

    End Sub

    Private Sub UpdateDirection()

        Dim direction As String

        direction = MR330.R20B_Direction

        ' Only "1" checks the box; any other reply unchecks it. Showing it writes nothing back.
        RemoveHandler cbDirection.CheckedChanged, AddressOf cbDirection_CheckedChanged
        If direction = "1" Then
            cbDirection.Checked = True

        Else
            cbDirection.Checked = False

        End If
        AddHandler cbDirection.CheckedChanged, AddressOf cbDirection_CheckedChanged

    End Sub
    ''' <summary>
    ''' A change by the user writes the direction and saves EEPROM; UpdateDirection's change does
    ''' not reach here.
    ''' </summary>
    Private Sub cbDirection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDirection.CheckedChanged
        ' The write, a 50 ms pause, the EEPROM save and a 200 ms pause all run on the UI thread,
        ' so the form freezes for that time.
        btnSetEEPROM.Visible = True
        If cbDirection.Checked Then
            MR330.R20B_Direction = "1"
        Else
            MR330.R20B_Direction = "0"
        End If
        Threading.Thread.Sleep(50)
        MR330.FC52_SaveEEPROM()
        Threading.Thread.Sleep(200)
    End Sub

    ''' <summary>
    ''' Saving hides the button that reminds the user to save.
    ''' </summary>
    Private Sub btnSetEEPROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetEEPROM.Click

        MR330.FC52_SaveEEPROM()

        btnSetEEPROM.Visible = False

    End Sub

    ''' <summary>
    ''' Each Get button reads one register into its text box, and each Set button below writes its
    ''' text box's raw text unchecked; the device is left to reject bad values.
    ''' </summary>
    Private Sub btnGetPosCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPosCount.Click
        txtGetPositionCount.Text = MR330.R001_PositionCount
    End Sub


    Private Sub btnSetPosOffset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetPosOffset.Click
        ' Writes the same R100 register as btnSetPosition_Click, but without pausing polling or
        ' showing the save button.
        MR330.R100_PositionSet = txtSetPosOffset.Text
    End Sub

    Private Sub btnGetVoltMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetVoltMode.Click
        txtGetVoltMode.Text = MR330.R200_VoltMode
    End Sub

    Private Sub btnSetVoltMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVoltMode.Click
        MR330.R200_VoltMode = txtSetVoltMode.Text
    End Sub

    Private Sub btnGetVoltScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetVoltScale.Click
        txtGetVoltScale.Text = MR330.R201_VoltScale
    End Sub

    Private Sub btnSetVoltScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetVoltScale.Click
        MR330.R201_VoltScale = txtSetVoltScale.Text
    End Sub

    Private Sub btnGetIMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetIMode.Click
        txtGetIMode.Text = MR330.R204_CurrentMode
    End Sub

    Private Sub btnSetIMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetIMode.Click
        MR330.R204_CurrentMode = txtSetIMode.Text
    End Sub

    Private Sub btnGetIScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetIScale.Click
        txtGetIScale.Text = MR330.R205_CurrentScale
    End Sub

    Private Sub btnSetIScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetIScale.Click
        MR330.R205_CurrentScale = txtSetIScale.Text
    End Sub

    Private Sub btnGetResetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetResetValue.Click
        txtGetResetValue.Text = MR330.R209_ResetValue
    End Sub
    Private Sub btnSetResetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetResetValue.Click
        MR330.R209_ResetValue = txtSetResetValue.Text
    End Sub
    Private Sub btnGetTurnCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTurnCounter.Click
        txtGetTurnCounter.Text = MR330.R136_MaximumTurns
    End Sub

    Private Sub btnSetTurnCounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTurnCounter.Click
        MR330.R136_MaximumTurns = txtSetTurnCounter.Text
    End Sub
    Private Sub btnGetResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetResolution.Click
        txtGetResolution.Text = MR330.R137_Resolution
    End Sub

    Private Sub btnSetResolution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetResolution.Click
        MR330.R137_Resolution = txtSetResolution.Text
    End Sub

    ''' <summary>
    ''' Hides btnSetEEPROM, the reminder button, not this one.
    ''' </summary>
    Private Sub btnSetEEPROM2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetEEPROM2.Click
        MR330.FC52_SaveEEPROM()
        btnSetEEPROM.Visible = False
    End Sub

    ''' <summary>
    ''' Reads the same registers as the single Get buttons, one device read each, in tab order.
    ''' </summary>
    Private Sub FillAllUserFields()

        txtGetPositionCount.Text = MR330.R001_PositionCount
        txtGetVoltMode.Text = MR330.R200_VoltMode
        txtGetVoltScale.Text = MR330.R201_VoltScale
        txtGetIMode.Text = MR330.R204_CurrentMode
        txtGetIScale.Text = MR330.R205_CurrentScale
        txtGetResetValue.Text = MR330.R209_ResetValue
        txtGetTurnCounter.Text = MR330.R136_MaximumTurns
        txtGetResolution.Text = MR330.R137_Resolution


    End Sub

    ''' <summary>
    ''' Columns total 40 + 130 + 50 = 220 pixels, inside the 224-pixel list.
    ''' </summary>
    Private Sub BuildStatusView()
        With Me.lstErrors

            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = False

            .Columns.Clear()
            .Columns.Add("No", 40)
            .Columns.Add("Description", 130)
            .Columns.Add("Count", 50)
            .Width = 224
            .Columns(0).TextAlign = HorizontalAlignment.Right
            .Columns(2).TextAlign = HorizontalAlignment.Center

        End With

    End Sub

    ''' <summary>
    ''' An active status is red even when it also has a count; an inactive one with a count is
    ''' AliceBlue; others keep the list's default colours.
    ''' </summary>
    Private Sub PopulateStatusView()
        Dim lstViewItem As ListViewItem
        Dim stat As clsMR330ModBusTalker.clsStatus

        lstErrors.Items.Clear()

        For Each stat In MR330.StatusList

            lstViewItem = New ListViewItem

            If stat.IsActive Then

                lstViewItem.BackColor = Color.Red
                lstViewItem.ForeColor = Color.White

            ElseIf stat.HasCount Then

                lstViewItem.BackColor = Color.AliceBlue
                lstViewItem.ForeColor = Color.Black

            End If

            lstViewItem.Text = stat.Number.ToString
            lstViewItem.SubItems.Add(stat.Description)
            lstViewItem.SubItems.Add(CStr(stat.ErrorCount))

            lstErrors.Items.Add(lstViewItem)

        Next

    End Sub

    ''' <summary>
    ''' R040_ErrorCounts comes first so that StatusList holds fresh counts before the list is
    ''' rebuilt.
    ''' </summary>
    Private Sub btnGetErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetErrors.Click
        MR330.R040_ErrorCounts()


        PopulateStatusView()


    End Sub

    Private Sub btnClearError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearError.Click
        ' Clears status on the device without re-reading or redrawing the list.
        MR330.FC55_ClearStatus()

    End Sub

    Private Sub btnClearErrCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearErrCount.Click
        ' Clears and then re-reads, so the list shows the counts as the device reports them after
        ' clearing.
        MR330.FC56_ClearErrorCount()

        MR330.R040_ErrorCounts()


        PopulateStatusView()

    End Sub

    Private Sub btnRefreshList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshList.Click

        ' After reading every listed command, the grid is unbound and rebound so it redraws with
        ' the new values.
        MR330.ReadAll(MR330.ListCommands)

        DataGridView1.DataSource = Nothing

        DataGridView1.DataSource = MR330.ListCommands

    End Sub

    Private Sub btnsaveParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaveParams.Click

        Dim savePara As New clsSaveParameters

        ' The helper is given the talker before its call, which it needs to reach the device.
        savePara.SetMR330 = Me.MR330

        savePara.SaveUserParameters()

        savePara = Nothing

    End Sub

    Private Sub btnGetParams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetParams.Click

        Dim getParameters As New clsGetParameters

        getParameters.SetMR330 = Me.MR330

        getParameters.GetUserParameters()

        getParameters = Nothing

    End Sub

    Private Sub btnDiarep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiarep.Click

        ' Polling is paused during the report and restarted at 1000 ms, so the next tick hides the
        ' save button and goes back to 250 ms.
        tmrGetPos.Stop()

        Dim DiagRep As New clsDiagnosticReport

        DiagRep.SetMR330 = MR330

        DiagRep.DiagnosticReport()

        DiagRep = Nothing

        tmrGetPos.Interval = 1000

        tmrGetPos.Start()

    End Sub

    ''' <summary>
    ''' Any click on the tab control writes operating mode 0 and unchecks cbFTest; if the test was
    ''' running, that stops it through cbFTest_CheckStateChanged. The selected page then decides the
    ''' refresh: the parameter list re-reads the grid, and the user-controls page fills the fields
    ''' and the error list.
    ''' </summary>
    Private Sub tbMainCtrl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMainCtrl.Click

        MR330.R105_OperatingMode = 0
        cbFTest.Checked = False

        If tbMainCtrl.SelectedTab Is tbParameterList Then
            btnRefreshList.PerformClick()
        ElseIf tbMainCtrl.SelectedTab Is tbuserContrrols Then
            FillAllUserFields()
            btnGetErrors.PerformClick()
        End If


    End Sub


    ''' <summary>
    ''' Order: polling stops, the position is preset to 0, mode 2 is written, and there is a
    ''' one-second wait before measuring starts and tmrFTest runs. EngMode is set last.
    ''' </summary>
    Private Sub StartFtest()

        tmrGetPos.Stop()

        MR330.R100_PositionSet = 0
        MR330.R105_OperatingMode = 2
        Thread.Sleep(1000)
        MR330.StartMeasure()
        tmrFTest.Start()
        EngMode = True
    End Sub

    ''' <summary>
    ''' Mirrors StartFtest in reverse: measuring stops, then after 100 ms mode 0 is written and
    ''' polling resumes at its current interval.
    ''' </summary>
    Private Sub StopFtest()
        MR330.StopMeasure()

        Thread.Sleep(100)

        MR330.R105_OperatingMode = 0

        tmrGetPos.Start()
        EngMode = False
    End Sub


    ''' <summary>
    ''' CheckStateChanged also fires on changes made by code, so FormClosing and tbMainCtrl_Click
    ''' start and stop the test through here.
    ''' </summary>
    Private Sub cbFTest_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFTest.CheckStateChanged
        If cbFTest.Checked Then
            StartFtest()
        Else
            StopFtest()
        End If
    End Sub

    ''' <summary>
    ''' Same signature as DisplayTimeMeasure, so the method can re-invoke itself on the UI thread.
    ''' </summary>
    Private Delegate Sub SetTextCallback(ByVal Frequency As Double, ByVal NumPoints As Long, ByVal DeltaTime As TimeSpan)

    Private Sub DisplayTimeMeasure(ByVal Frequency As Double, ByVal NumPoints As Long, ByVal DeltaTime As TimeSpan)

        ' InvokeRequired compares the thread ID of the
        ' calling thread to the thread ID of the creating thread.
        ' If these threads are different, it returns true.
        If Me.txtFrequency.InvokeRequired Then

            Dim d As New SetTextCallback(AddressOf DisplayTimeMeasure)
            ' Control.Invoke runs the call on the UI thread and blocks the raising thread until
            ' the boxes are updated.
            Me.Invoke(d, New Object() {Frequency, NumPoints, DeltaTime})

        Else

            Me.txtFrequency.Text = Frequency.ToString("0.000")
            Me.txtCount.Text = NumPoints
            Me.txtTime.Text = DeltaTime.TotalSeconds.ToString("0.000")

        End If

    End Sub

    ''' <summary>
    ''' The event's argument order differs from DisplayTimeMeasure's: Count and Frequency swap
    ''' places here.
    ''' </summary>
    Private Sub MR330_PacketCounter(Count As Long, DeltaTime As System.TimeSpan, Frequency As Double) Handles MR330.PacketCounter

        DisplayTimeMeasure(Frequency, Count, DeltaTime)

    End Sub


End Class
