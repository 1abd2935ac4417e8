Imports Talker = EvviZa.clsMR330ModBusTalker

''' <summary>The MR330 encoder setup (ZapView) and the sensor jobs of the parameter dialog, on the controller stand-in.</summary>
Public Class SetupFormTests
    Implements IDisposable

    Private ReadOnly Controller As New Device("MR330")
    Private ReadOnly MR330 As New Talker With {.DeviceAddress = 235}

    Public Sub New()
        MR330.Initport("/dev/ttyUSB0", 57600)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MR330.Close()
        Controller.Dispose()
    End Sub

    Private Function OpenZapView() As Global.EvviZa.ZapView
        Dim z As New Global.EvviZa.ZapView With {.MR330 = MR330}
        z.Show()
        Pump(300)
        Return z
    End Function

    <Fact>
    Public Sub ZapViewShowsTheControllerAndSetsPositionAndDirection()
        MR330.R100_PositionSet = 2048
        Dim z = OpenZapView()
        Pump(1500)
        Assert.Equal("2048", z.txtPosition.Text)
        ' 2048 counts are a quarter of a turn of 8192.
        Assert.Equal(90.0F, z.AGauge1.Value, 2)
        ' The dial lies above the shapes' container (a lower index is nearer the front).
        Assert.True(z.tbSysInfo.Controls.GetChildIndex(z.AGauge1) < z.tbSysInfo.Controls.GetChildIndex(z.ShapeContainer1))
        Assert.Equal("3", z.txtSysStat.Text)
        Assert.Equal("No Edge Found", z.lblStatusDemo.Text)
        Assert.InRange(z.pbarLevel.Value, 350, 520)
        Assert.Contains("MR330", z.lblModelInfo.Text)

        z.txtSetPosition.Text = "100"
        z.btnSetPosition.PerformClick()
        Assert.Equal("100", MR330.R001_PositionCount)
        z.txtSetPosition.Text = "abc"
        z.btnSetPosition.PerformClick()
        Assert.Equal("100", MR330.R001_PositionCount)

        z.cbDirection.Checked = Not z.cbDirection.Checked
        Assert.Equal(If(z.cbDirection.Checked, "1", "0"), MR330.R20B_Direction)
        z.Close()

        ' A resolution reading other than 13 counts 16384 a turn, as the main window does.
        MR330.R137_Resolution = "12"
        z = OpenZapView()
        Pump(1500)
        Assert.Equal(100 / (16384 / 360.0F), z.AGauge1.Value, 2)
        z.Close()
    End Sub

    <Fact>
    Public Sub ZapViewGetsAndSetsUserRegistersAndListsAndClearsErrors()
        Dim z = OpenZapView()
        z.tbMainCtrl.SelectedTab = z.tbuserContrrols
        z.txtSetVoltScale.Text = "2500"
        z.btnSetVoltScale.PerformClick()
        z.btnGetVoltScale.PerformClick()
        Assert.Equal("2500", z.txtGetVoltScale.Text)
        z.txtSetResolution.Text = "14"
        z.btnSetResolution.PerformClick()
        z.btnGetResolution.PerformClick()
        Assert.Equal("14", z.txtGetResolution.Text)

        z.btnGetErrors.PerformClick()
        Assert.Equal(8, z.lstErrors.Items.Count)
        Assert.Equal(Color.Red, z.lstErrors.Items(3).BackColor)
        Assert.Equal("5", z.lstErrors.Items(3).SubItems(2).Text)
        Assert.Equal(Color.AliceBlue, z.lstErrors.Items(1).BackColor)

        z.btnClearError.PerformClick()
        z.btnGetErrors.PerformClick()
        Assert.NotEqual(Color.Red, z.lstErrors.Items(3).BackColor)
        z.btnClearErrCount.PerformClick()
        Assert.All(z.lstErrors.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal("0", i.SubItems(2).Text))
        z.Close()
    End Sub

    <Fact>
    Public Sub ZapViewListsSavesAndLoadsParametersAndWritesTheReport()
        Dim z = OpenZapView()
        z.tbMainCtrl.SelectedTab = z.tbParameterList
        z.btnRefreshList.PerformClick()
        Assert.Equal(MR330.ListCommands.Count, z.DataGridView1.Rows.Count)
        Assert.Equal("330123", Talker.clsCommands.FindItem(1032, MR330.ListCommands).Value)

        Dim par = TempFile("MR330-330123.PAR")
        FileWhenShown(par)
        z.btnsaveParams.PerformClick()
        Dim lines = File.ReadAllLines(par)
        Assert.Contains("Serial Number: 330123", lines)
        Assert.Contains(lines, Function(l) l.StartsWith("513,") AndAlso l.EndsWith("R201_VoltScale"))
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("1032,"))

        MR330.R201_VoltScale = "1"
        FileWhenShown(par)
        z.btnGetParams.PerformClick()
        Assert.Equal("1000", MR330.R201_VoltScale)

        Dim report = TempFile("MR330-330123_REPORT.TXT")
        FileWhenShown(report)
        z.btnDiarep.PerformClick()
        Dim text = File.ReadAllLines(report)
        Assert.Contains("Serial Number: 330123", text)
        Assert.Contains(text, Function(l) l.Contains("R408_SerialNumber") AndAlso l.EndsWith("330123"))
        Assert.Contains(text, Function(l) l.Contains("No Edge Found"))
        ' The graph marks the rising edges of the CCD signal at half its peak.
        Assert.Contains(text, Function(l) l.StartsWith("  30,") AndAlso Not l.EndsWith("   0"))
        Assert.Contains(" 249,", text(text.Length - 3))
        z.Close()
    End Sub

    <Fact>
    Public Sub ZapViewFrequencyTestCountsTheFramesOfModeTwo()
        Dim z = OpenZapView()
        z.tbMainCtrl.SelectedTab = z.tbFrequency
        ' A click sets CheckState (under Mono, setting Checked raises no CheckStateChanged).
        z.cbFTest.CheckState = CheckState.Checked
        Pump(1500)
        z.cbFTest.CheckState = CheckState.Unchecked
        Pump(100)
        ' One frame a hardware tick of 0.8496 ms: about 1177 Hz.
        Assert.InRange(Double.Parse(z.txtFrequency.Text), 900.0, 1300.0)
        Assert.True(CLng(z.txtCount.Text) > 500)
        z.Close()
    End Sub

    <Fact>
    Public Sub ParametersCalibrateFromTheActualLengthAndRefuseAnOutOfRangeResult()
        MR330.R100_PositionSet = 1000
        Using f As New Global.EvviZa.frmParameters
            f.SetMR330 = MR330
            f.Show()
            Pump(100)
            ' The access code is not typed here: the test opens the calibration itself.
            f.grpBoxCalibrate.Enabled = True
            ' From the gear ratio box: the length of the count.
            f.txtGearRatio.Text = "48.6"
            f.btnCalibrate.PerformClick()
            Assert.Equal((1000 * Math.PI * 48.6 / 13950).ToString("0.0000"), f.txtActualLength.Text)
            Assert.Equal("", f.lbltxtError.Text)

            f.txtActualLength.Text = "10.934"
            f.btnCalibrate.PerformClick()
            Assert.Equal("1000", f.txtPosition.Text)
            Assert.Equal("48.55", f.txtGearRatio.Text.Substring(0, 5))
            Assert.Equal(48.55, f.GearRatio, 2)

            Dim before = f.txtGearRatio.Text
            f.txtActualLength.Text = "20"
            ClickWhenShown("OK")
            f.btnCalibrate.PerformClick()
            Assert.Equal(before, f.txtGearRatio.Text)
            Assert.Equal("Bad Cal. value", f.lbltxtError.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ParametersSaveTheGearRatioToTheControllerAndReadItBack()
        Using f As New Global.EvviZa.frmParameters
            f.SetMR330 = MR330
            f.Show()
            Pump(100)
            f.grpBoxCalibrate.Enabled = True
            f.txtGearRatio.Text = "48.55080"
            f.btnSave.PerformClick()
            Assert.Equal("4855080", MR330.R380_USER0)
            Assert.Equal(Color.Green, f.btnSave.BackColor)
            ' A box that holds no number saves nothing.
            f.txtGearRatio.Text = "48,x"
            f.btnSave.PerformClick()
            Assert.Equal("Bad Entry!", f.lbltxtError.Text)
            Assert.Equal("4855080", MR330.R380_USER0)
        End Using
    End Sub

End Class
