<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPosRepeat
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.TxtUnits = New System.Windows.Forms.TextBox()
        Me.txtMeanLandMark = New System.Windows.Forms.TextBox()
        Me.txtLandMarkPos = New System.Windows.Forms.TextBox()
        Me.txtScanPos = New System.Windows.Forms.TextBox()
        Me.btnAddLandMarkPos = New System.Windows.Forms.Button()
        Me.btnAddScanPos = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtMeanScan = New System.Windows.Forms.TextBox()
        Me.txtStdDevScan = New System.Windows.Forms.TextBox()
        Me.txtStdDevLandMark = New System.Windows.Forms.TextBox()
        Me.lblMean = New System.Windows.Forms.Label()
        Me.lblStdDev = New System.Windows.Forms.Label()
        Me.lblSamples = New System.Windows.Forms.Label()
        Me.txtLandMarkSamples = New System.Windows.Forms.TextBox()
        Me.txtScanSamples = New System.Windows.Forms.TextBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.pnlResults = New System.Windows.Forms.Panel()
        Me.btnCopyPic = New System.Windows.Forms.Button()
        Me.pnlResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.Black
        Me.txtDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDisplay.Font = New System.Drawing.Font("Helvetica", 80.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.ForeColor = System.Drawing.Color.GreenYellow
        Me.txtDisplay.Location = New System.Drawing.Point(12, 13)
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.Size = New System.Drawing.Size(476, 131)
        Me.txtDisplay.TabIndex = 5
        Me.txtDisplay.Text = "0"
        Me.txtDisplay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtUnits
        '
        Me.TxtUnits.BackColor = System.Drawing.Color.White
        Me.TxtUnits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtUnits.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnits.Location = New System.Drawing.Point(494, 70)
        Me.TxtUnits.Name = "TxtUnits"
        Me.TxtUnits.Size = New System.Drawing.Size(111, 56)
        Me.TxtUnits.TabIndex = 8
        Me.TxtUnits.Text = "mm"
        '
        'txtMeanLandMark
        '
        Me.txtMeanLandMark.AcceptsReturn = True
        Me.txtMeanLandMark.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanLandMark.Location = New System.Drawing.Point(73, 275)
        Me.txtMeanLandMark.Name = "txtMeanLandMark"
        Me.txtMeanLandMark.Size = New System.Drawing.Size(86, 22)
        Me.txtMeanLandMark.TabIndex = 5
        Me.txtMeanLandMark.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLandMarkPos
        '
        Me.txtLandMarkPos.AcceptsReturn = True
        Me.txtLandMarkPos.AcceptsTab = True
        Me.txtLandMarkPos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLandMarkPos.Location = New System.Drawing.Point(74, 69)
        Me.txtLandMarkPos.Multiline = True
        Me.txtLandMarkPos.Name = "txtLandMarkPos"
        Me.txtLandMarkPos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLandMarkPos.Size = New System.Drawing.Size(87, 181)
        Me.txtLandMarkPos.TabIndex = 2
        Me.txtLandMarkPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScanPos
        '
        Me.txtScanPos.AcceptsReturn = True
        Me.txtScanPos.AcceptsTab = True
        Me.txtScanPos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanPos.Location = New System.Drawing.Point(158, 69)
        Me.txtScanPos.Multiline = True
        Me.txtScanPos.Name = "txtScanPos"
        Me.txtScanPos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtScanPos.Size = New System.Drawing.Size(83, 181)
        Me.txtScanPos.TabIndex = 3
        Me.txtScanPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnAddLandMarkPos
        '
        Me.btnAddLandMarkPos.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAddLandMarkPos.BackgroundImage = My.Resources.Resources.Landmark1
        Me.btnAddLandMarkPos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAddLandMarkPos.Location = New System.Drawing.Point(75, 4)
        Me.btnAddLandMarkPos.Name = "btnAddLandMarkPos"
        Me.btnAddLandMarkPos.Size = New System.Drawing.Size(79, 59)
        Me.btnAddLandMarkPos.TabIndex = 1
        Me.btnAddLandMarkPos.UseVisualStyleBackColor = True
        '
        'btnAddScanPos
        '
        Me.btnAddScanPos.BackgroundImage = My.Resources.Resources.Scan_position
        Me.btnAddScanPos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAddScanPos.Location = New System.Drawing.Point(158, 4)
        Me.btnAddScanPos.Name = "btnAddScanPos"
        Me.btnAddScanPos.Size = New System.Drawing.Size(83, 59)
        Me.btnAddScanPos.TabIndex = 0
        Me.btnAddScanPos.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(518, 362)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtMeanScan
        '
        Me.txtMeanScan.AcceptsReturn = True
        Me.txtMeanScan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMeanScan.Location = New System.Drawing.Point(158, 275)
        Me.txtMeanScan.Name = "txtMeanScan"
        Me.txtMeanScan.Size = New System.Drawing.Size(83, 22)
        Me.txtMeanScan.TabIndex = 8
        Me.txtMeanScan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStdDevScan
        '
        Me.txtStdDevScan.AcceptsReturn = True
        Me.txtStdDevScan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdDevScan.Location = New System.Drawing.Point(158, 296)
        Me.txtStdDevScan.Name = "txtStdDevScan"
        Me.txtStdDevScan.Size = New System.Drawing.Size(83, 22)
        Me.txtStdDevScan.TabIndex = 7
        Me.txtStdDevScan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtStdDevLandMark
        '
        Me.txtStdDevLandMark.AcceptsReturn = True
        Me.txtStdDevLandMark.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdDevLandMark.Location = New System.Drawing.Point(73, 296)
        Me.txtStdDevLandMark.Name = "txtStdDevLandMark"
        Me.txtStdDevLandMark.Size = New System.Drawing.Size(86, 22)
        Me.txtStdDevLandMark.TabIndex = 6
        Me.txtStdDevLandMark.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMean
        '
        Me.lblMean.AutoSize = True
        Me.lblMean.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMean.Location = New System.Drawing.Point(29, 280)
        Me.lblMean.Name = "lblMean"
        Me.lblMean.Size = New System.Drawing.Size(37, 15)
        Me.lblMean.TabIndex = 12
        Me.lblMean.Text = "Mean"
        Me.lblMean.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStdDev
        '
        Me.lblStdDev.AutoSize = True
        Me.lblStdDev.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdDev.Location = New System.Drawing.Point(17, 300)
        Me.lblStdDev.Name = "lblStdDev"
        Me.lblStdDev.Size = New System.Drawing.Size(49, 15)
        Me.lblStdDev.TabIndex = 11
        Me.lblStdDev.Text = "Std Dev"
        Me.lblStdDev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSamples
        '
        Me.lblSamples.AutoSize = True
        Me.lblSamples.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSamples.Location = New System.Drawing.Point(8, 260)
        Me.lblSamples.Name = "lblSamples"
        Me.lblSamples.Size = New System.Drawing.Size(60, 15)
        Me.lblSamples.TabIndex = 10
        Me.lblSamples.Text = "Samples "
        Me.lblSamples.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLandMarkSamples
        '
        Me.txtLandMarkSamples.AcceptsReturn = True
        Me.txtLandMarkSamples.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLandMarkSamples.Location = New System.Drawing.Point(73, 256)
        Me.txtLandMarkSamples.Name = "txtLandMarkSamples"
        Me.txtLandMarkSamples.Size = New System.Drawing.Size(86, 22)
        Me.txtLandMarkSamples.TabIndex = 4
        Me.txtLandMarkSamples.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtScanSamples
        '
        Me.txtScanSamples.AcceptsReturn = True
        Me.txtScanSamples.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtScanSamples.Location = New System.Drawing.Point(158, 256)
        Me.txtScanSamples.Name = "txtScanSamples"
        Me.txtScanSamples.Size = New System.Drawing.Size(83, 22)
        Me.txtScanSamples.TabIndex = 9
        Me.txtScanSamples.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(518, 314)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(75, 42)
        Me.btnCopy.TabIndex = 2
        Me.btnCopy.Text = "Copy as Text"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(518, 427)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 33)
        Me.btnExit.TabIndex = 0
        Me.btnExit.Text = "EXIT"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'pnlResults
        '
        Me.pnlResults.Controls.Add(Me.txtScanPos)
        Me.pnlResults.Controls.Add(Me.txtStdDevScan)
        Me.pnlResults.Controls.Add(Me.txtMeanScan)
        Me.pnlResults.Controls.Add(Me.lblSamples)
        Me.pnlResults.Controls.Add(Me.txtMeanLandMark)
        Me.pnlResults.Controls.Add(Me.txtLandMarkSamples)
        Me.pnlResults.Controls.Add(Me.txtLandMarkPos)
        Me.pnlResults.Controls.Add(Me.txtScanSamples)
        Me.pnlResults.Controls.Add(Me.btnAddLandMarkPos)
        Me.pnlResults.Controls.Add(Me.lblStdDev)
        Me.pnlResults.Controls.Add(Me.btnAddScanPos)
        Me.pnlResults.Controls.Add(Me.lblMean)
        Me.pnlResults.Controls.Add(Me.txtStdDevLandMark)
        Me.pnlResults.Location = New System.Drawing.Point(252, 150)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(253, 324)
        Me.pnlResults.TabIndex = 5
        '
        'btnCopyPic
        '
        Me.btnCopyPic.Location = New System.Drawing.Point(518, 266)
        Me.btnCopyPic.Name = "btnCopyPic"
        Me.btnCopyPic.Size = New System.Drawing.Size(75, 42)
        Me.btnCopyPic.TabIndex = 3
        Me.btnCopyPic.Text = "Copy as Image"
        Me.btnCopyPic.UseVisualStyleBackColor = True
        '
        'frmPosRepeat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(624, 473)
        Me.Controls.Add(Me.btnCopyPic)
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.TxtUnits)
        Me.Controls.Add(Me.txtDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(630, 600)
        Me.MinimumSize = New System.Drawing.Size(630, 180)
        Me.Name = "frmPosRepeat"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Position Read Out Display   - Repeatability Test"
        Me.TopMost = True
        Me.pnlResults.ResumeLayout(False)
        Me.pnlResults.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents TxtUnits As System.Windows.Forms.TextBox
    Friend WithEvents txtMeanLandMark As System.Windows.Forms.TextBox
    Friend WithEvents txtLandMarkPos As System.Windows.Forms.TextBox
    Friend WithEvents txtScanPos As System.Windows.Forms.TextBox
    Friend WithEvents btnAddLandMarkPos As System.Windows.Forms.Button
    Friend WithEvents btnAddScanPos As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtMeanScan As System.Windows.Forms.TextBox
    Friend WithEvents txtStdDevScan As System.Windows.Forms.TextBox
    Friend WithEvents txtStdDevLandMark As System.Windows.Forms.TextBox
    Friend WithEvents lblMean As System.Windows.Forms.Label
    Friend WithEvents lblStdDev As System.Windows.Forms.Label
    Friend WithEvents lblSamples As System.Windows.Forms.Label
    Friend WithEvents txtLandMarkSamples As System.Windows.Forms.TextBox
    Friend WithEvents txtScanSamples As System.Windows.Forms.TextBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents btnCopyPic As System.Windows.Forms.Button
#End Region 
End Class
