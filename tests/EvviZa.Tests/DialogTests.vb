<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The small dialogs: the device choice and the About box.</summary>
Public Class DialogTests

    <Fact>
    Public Sub DeviceDialogStoresEachChoiceAndCancelAnswersAbort()
        Dim settings = Global.EvviZa.My.MySettings.Default
        Using f As New Global.EvviZa.frmDevice
            AddHandler f.Shown, Sub()
                                    f.rbSimulate.Checked = True
                                    f.btnOk.PerformClick()
                                End Sub
            f.ShowDialog()
        End Using
        Assert.Equal(3, settings.Mode)
        Assert.Equal(0, settings.Device)

        Using f As New Global.EvviZa.frmDevice
            AddHandler f.Shown, Sub()
                                    f.rbMR320.Checked = True
                                    f.btnOk.PerformClick()
                                End Sub
            f.ShowDialog()
        End Using
        Assert.Equal(0, settings.Mode)
        Assert.Equal(1, settings.Device)

        Using f As New Global.EvviZa.frmDevice
            AddHandler f.Shown, Sub() f.btnCancel.PerformClick()
            Assert.Equal(DialogResult.Abort, f.ShowDialog())
        End Using
        Assert.Equal(1, settings.Device)
    End Sub

    <Fact>
    Public Sub AboutBoxFillsItsLabelsFromTheAssembly()
        Using f As New Global.EvviZa.frmAboutBox
            f.Show()
            ' My.Application.Info describes the program that runs: here the test runner.
            Dim info = New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly())
            Assert.Equal(info.ProductName, f.LabelProductName.Text)
            Assert.Equal("Version " & info.Version.ToString, f.LabelVersion.Text)
            Assert.Equal(info.Description, f.TextBoxDescription.Text)
            Assert.Equal(info.Copyright, f.LabelCopyright.Text)
            Assert.StartsWith("About ", f.Text)
        End Using
    End Sub

End Class
