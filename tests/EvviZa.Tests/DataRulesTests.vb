

    ''' <summary>The rules of the recording file, the filter and the MR320 parameter table.</summary>
    Public Class DataRulesTests

        <Fact>
        Public Sub SavedRecordingReadsBackWithItsHeaderAndSamples()
            Dim dir = Path.Combine(Path.GetTempPath(), "evviza-csv-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            Global.EvviZa.My.MySettings.Default.LogTime = 20
            Global.EvviZa.My.MySettings.Default.SampleInterval = 2
            Dim count = 11
            Dim p(count - 1), v(count - 1), a(count - 1) As Double
            For i = 0 To count - 1
                p(i) = i * 1.5 : v(i) = i : a(i) = -i
            Next
            Dim ops As New Global.EvviZa.clsFileOps
            ops.Model = "MR330 Test"
            ops.FirmwareVersion = "1.14"
            ops.SerialNumber = "4711"
            ops.SaveMeasurements("rec.csv", dir, p, v, a, 20, New DateTime(2026, 3, 4, 5, 6, 7))

            Dim data As New Global.EvviZa.clsFileOps.clsCSV_Data
            Assert.True(ops.GetCSVFile(Path.Combine(dir, "rec.csv"), data))
            Assert.Equal("'5:06:07", data.TTime)
            Assert.Equal("MR330 Test", data.Model)
            Assert.Equal("4711", data.SerialNumber)
            Assert.Equal(2.0, data.SamplingInterval)
            Assert.Equal(Global.EvviZa.My.MySettings.Default.YAxisPosMax, data.YScaleMaximum)
            Assert.Equal(p, data.DataP)
            Assert.Equal(a, data.DataA)

            ' A header that promises more samples than the file holds is refused.
            Dim text = File.ReadAllText(Path.Combine(dir, "rec.csv")).Replace("Duration [ms],20", "Duration [ms],200")
            File.WriteAllText(Path.Combine(dir, "short.csv"), text)
            Assert.False(ops.GetCSVFile(Path.Combine(dir, "short.csv"), New Global.EvviZa.clsFileOps.clsCSV_Data))
            ' So is a file that ends before its "Begin DATA" line, at once.
            File.WriteAllLines(Path.Combine(dir, "cut.csv"), File.ReadAllLines(Path.Combine(dir, "rec.csv")).Take(5))
            Dim read = Threading.Tasks.Task.Run(Function() ops.GetCSVFile(Path.Combine(dir, "cut.csv"), New Global.EvviZa.clsFileOps.clsCSV_Data))
            Assert.True(read.Wait(5000))
            Assert.False(read.Result)
        End Sub

        <Fact>
        Public Sub SavgolFilterSmoothsByItsTableAndCopiesForDegreeZero()
            Dim f As New Global.EvviZa.Filter
            Dim data() As Double = {0, 0, 35, 0, 0, 0, 0}
            Dim smooth = f.SavgolFilter(data, 5)
            ' Row 0: (17 x(p) + 12 (x(p-1) + x(p+1)) - 3 (x(p-2) + x(p+2))) / 35
            Assert.Equal(17.0, smooth(2))
            Assert.Equal(12.0, smooth(3))
            Assert.Equal(-3.0, smooth(4))
            ' The ends repeat the nearest smoothed point.
            Assert.Equal(smooth(2), smooth(0))
            Assert.Equal(smooth(4), smooth(6))

            ' An even Degree takes the next odd row whole, so a constant stays as it is.
            Assert.All(f.SavgolFilter({5, 5, 5, 5, 5, 5, 5, 5, 5}, 6), Sub(v) Assert.Equal(5.0, v, 9))

            Dim copy = f.SavgolFilter(data, 0)
            Assert.Equal(data, copy)
            Assert.NotSame(data, copy)
        End Sub

        <Fact>
        Public Sub CommandTableHoldsNineteenParametersWithReadOnlySerialNumber()
            Dim table = New Global.EvviZa.clsCommandList().GetCmdTable
            Assert.Equal(19, table.Rows.Count)
            Dim serial = table.Select("Register = '18'")(0)
            Assert.Equal("Serial Number", serial("Parameter"))
            Assert.Equal(Global.EvviZa.clsCommandList.cmdMode.Read_Only, serial("R/W"))
            Assert.Null(table.GetChanges())
        End Sub

    End Class

