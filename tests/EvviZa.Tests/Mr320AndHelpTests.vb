''' <summary>The MR320 setup form Zappy on the MR320 stand-in, and the PDF reader of the instructions.</summary>
Public Class Mr320AndHelpTests

    Private Shared Function Row(z As Global.EvviZa.Zappy, register As String) As DataGridViewRow
        Return z.dgvParameters.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Register").Value) = register)
    End Function

    <Fact>
    Public Sub ZappyReadsWritesInRangeValuesAndRefusesOthers()
        Using New Device("MR320")
            Using z As New Global.EvviZa.Zappy With {.ComPort = "/dev/ttyUSB0", .Baudrate = 9600}
                z.Show()
                Pump(100)
                Assert.Equal("MR320 PM", Row(z, "16").Cells("Value").Value)
                Assert.Equal("3", Row(z, "21").Cells("Value").Value)

                z.dgvParameters.CurrentCell = Row(z, "18").Cells("Value")
                Assert.False(z.dgvParameters.BeginEdit(False))

                Row(z, "21").Cells("Value").Value = "5"
                Row(z, "1A").Cells("Value").Value = "500"
                ClickWhenShown("OK")
                z.btnWrite.PerformClick()
                Assert.Equal("60", Row(z, "1A").Cells("Value").Value)
                Assert.Null(DirectCast(z.dgvParameters.DataSource, DataTable).GetChanges())
            End Using
            Using z As New Global.EvviZa.Zappy With {.ComPort = "/dev/ttyUSB0", .Baudrate = 9600}
                z.Show()
                Pump(100)
                Assert.Equal("5", Row(z, "21").Cells("Value").Value)
                Assert.Equal("60", Row(z, "1A").Cells("Value").Value)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PdfReaderOpensTheInstructionsByTheirHintAndSaysSoWhenThereAreNone()
        Using f As New Global.EvviZa.frmPDFReader
            f.SetNameHint = "INST"
            f.SetPathName = IO.Path.Combine(OutputDir, "Documents") & "\"
            f.Show()
            Assert.Equal("Instructions.pdf", f.Text)
            Assert.Equal(2, f.pnlPages.Controls.Count)
            Dim page = DirectCast(DirectCast(f.pnlPages.Controls(0), PictureBox).Image, Bitmap)
            Dim dark = 0
            For y = 0 To page.Height - 1 Step 4
                For x = 0 To page.Width - 1 Step 4
                    If page.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
                Next
            Next
            Assert.InRange(dark, 20, page.Width * page.Height \ 64)
        End Using

        Dim empty = IO.Path.GetDirectoryName(TempFile("none"))
        Dim message = AnswerMessage("OK")
        Using f As New Global.EvviZa.frmPDFReader
            f.SetNameHint = "inst"
            f.SetPathName = empty & "\"
            f.Show()
            Assert.False(f.Visible)
        End Using
        Assert.Contains("No document found", message())
    End Sub

End Class
