' Collects two columns of position readings, landmark and scan, by copying the value in
' txtDisplay, and recomputes each column's mean and sample standard deviation after every
' addition. The readings are held only in the multiline text boxes, so the counters,
' CalcRepeatability and the copy routine all reread their Lines. Results can be copied to the
' clipboard as tab-separated text or as a picture of the results panel.
Option Explicit On

Public Class frmPosRepeat


#Region " Form events "

    Private Sub frmPosRepeat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs once per instance, and user closes only hide the form, so later showings keep
        ' the readings.
        txtLandMarkPos.Clear()

        txtLandMarkPos.Focus()
    End Sub
    ''' <summary>
    ''' A user's close (EXIT too) is cancelled and the form only hidden, so this instance and its
    ''' recorded readings survive to be shown again. The application's exit, or IsClosing set,
    ''' closes it.
    ''' </summary>
    Private Sub frmPosRepeat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        System.Threading.Thread.Sleep(2)
        If e.CloseReason <> CloseReason.UserClosing Or IsClosing Then Exit Sub
        Me.Visible = False
        e.Cancel = True

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

#End Region
    Private sBasepath As String

    Public MyParent As EvviZa

    Public WriteOnly Property BasePath() As String
        Set(ByVal Value As String)
            Me.sBasepath = Value
        End Set
    End Property

    'property to set the user level by the parent
    Public WriteOnly Property Level() As Integer
        Set(ByVal Value As Integer)
        End Set
    End Property

    Private Sub ShowMainWindow(ByVal ShowIt As Boolean)
        Try
            If ShowIt Then
                Me.MyParent.Visible = True
            Else
                Me.MyParent.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowHelp()
        Dim p As New frmPDFReader
        Try
            ' sBasepath is joined without a separator, so BasePath must end with one.
            p.SetPathName = Me.sBasepath & "Documents\" & "SSI_Display_Help.pdf"
            p.Show()
        Catch ex As Exception

        End Try

    End Sub

    Public IsClosing As Boolean = False


    Private Sub CalcRepeatability()
        Dim nCount As Integer = 0
        Dim nLMMean As Double
        Dim nScanMean As Double
        Dim dTotal As Double = 0.0
        Dim nLMStdDev As Double
        Dim nScanStdDev As Double

        ' Lines that IsNumeric rejects, such as the empty last line left by each appended vbCrLf,
        ' are neither summed nor counted. For example, "1.0", "2.0", "" gives nCount 2 and mean
        ' 1.5.
        For Each s As String In txtLandMarkPos.Lines
            If IsNumeric(s) Then
                dTotal += CDbl(s)
                nCount += 1
            End If
        Next
        ' With no numeric line, nCount is 0 and this Double division yields NaN rather than
        ' raising an error.
        nLMMean = dTotal / nCount
        txtMeanLandMark.Text = nLMMean.ToString("0.000")

        nCount = 0
        dTotal = 0.0

        For Each s As String In txtScanPos.Lines
            If IsNumeric(s) Then
                dTotal += CDbl(s)
                nCount += 1
            End If
        Next
        nScanMean = dTotal / nCount
        txtMeanScan.Text = nScanMean.ToString("0.000")
        dTotal = 0.0
        nCount = 0
        For Each s As String In txtLandMarkPos.Lines
            If IsNumeric(s) Then
                dTotal += (CDbl(s) - nLMMean) ^ 2
                nCount += 1
            End If
        Next

        ' Dividing by nCount - 1 gives the sample standard deviation. For readings 1.0 and 2.0,
        ' the squared deviations sum to 0.5, 0.5 / 1 = 0.5, and its square root is 0.707. A single
        ' reading gives 0 / 0, which is NaN.
        nLMStdDev = System.Math.Sqrt(dTotal / (nCount - 1))
        Me.txtStdDevLandMark.Text = nLMStdDev.ToString("0.000")
        dTotal = 0.0
        nCount = 0
        For Each s As String In txtScanPos.Lines
            If IsNumeric(s) Then
                dTotal += (CDbl(s) - nScanMean) ^ 2
                nCount += 1
            End If
        Next

        nScanStdDev = System.Math.Sqrt(dTotal / (nCount - 1))
        Me.txtStdDevScan.Text = nScanStdDev.ToString("0.000")

    End Sub

    Private Sub ClearTextFields()
        txtLandMarkPos.Clear()
        txtMeanLandMark.Clear()
        txtStdDevLandMark.Clear()
        txtLandMarkSamples.Clear()

        txtScanPos.Clear()
        txtMeanScan.Clear()
        txtStdDevScan.Clear()
        txtScanSamples.Clear()

    End Sub

    Private Sub btnAddLandMarkPos_Click(sender As System.Object, e As System.EventArgs) Handles btnAddLandMarkPos.Click
        ' The text is appended as-is. A non-numeric value still becomes a row but is ignored by
        ' the statistics.
        txtLandMarkPos.AppendText(txtDisplay.Text + vbCrLf)
        ' The trailing vbCrLf leaves an empty last element in Lines, so Length - 1 is the number
        ' of entries. After two additions, Lines has three elements and the box shows 2.
        txtLandMarkSamples.Text = (txtLandMarkPos.Lines.Length - 1).ToString
        CalcRepeatability()

    End Sub

    Private Sub btnAddScanPos_Click(sender As System.Object, e As System.EventArgs) Handles btnAddScanPos.Click
        txtScanPos.AppendText(txtDisplay.Text + vbCrLf)
        txtScanSamples.Text = (txtScanPos.Lines.Length - 1).ToString
        CalcRepeatability()

    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        ClearTextFields()

    End Sub

    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click

        Dim s As String
        Dim n As Int32
        Dim strLM As String
        Dim strScan As String

        Dim s1 As New System.IO.StringWriter

        ' Recomputing first makes the Mean and Std Dev rows match the current readings.
        CalcRepeatability()
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(100)


        s1.WriteLine("Repeatability - LandMark to Scan Position")
        s1.WriteLine("Subject")
        s1.WriteLine("Time " & vbTab & TimeOfDay.ToString("t"))
        s1.WriteLine("Date " & vbTab & DateTime.Today.ToString("d"))
        s1.WriteLine(" ")

        s = s1.ToString
        ' The bound is the longer column's Lines.Length - 2, which drops that column's empty
        ' trailing line. Rows therefore run from 1 to the larger entry count. A shorter column
        ' gives its own empty trailing line or, once past its end, a single space.
        For n = 0 To Math.Max(Me.txtLandMarkPos.Lines.Length, Me.txtScanPos.Lines.Length) - 2

            If n < Me.txtLandMarkPos.Lines.Length Then
                strLM = txtLandMarkPos.Lines(n)
            Else
                strLM = " "
            End If
            If n < txtScanPos.Lines.Length Then
                strScan = txtScanPos.Lines(n)
            Else

                strScan = " "
            End If
            s1.WriteLine((n + 1).ToString & vbTab & strLM & vbTab & strScan)

        Next
        s1.WriteLine("Mean" & vbTab & txtMeanLandMark.Text & vbTab & txtMeanScan.Text)
        s1.WriteLine("Std Dev" & vbTab & txtStdDevLandMark.Text & vbTab & txtStdDevScan.Text)

        Clipboard.SetText(s1.ToString)

    End Sub

    Private Sub btnCopyPic_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyPic.Click


        ' The bitmap matches the panel's size, and DrawToBitmap renders the panel's client area
        ' into it.
        Dim bm As New Bitmap(pnlResults.Width, pnlResults.Height)

        pnlResults.DrawToBitmap(bm, pnlResults.ClientRectangle)
        Clipboard.SetImage(bm)

    End Sub

  
End Class
