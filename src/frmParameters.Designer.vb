<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParameters
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblLogTime = New System.Windows.Forms.Label
        Me.lblTimeMinutes = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblGearRatio = New System.Windows.Forms.Label
        Me.txtLogTime = New System.Windows.Forms.TextBox
        Me.txtGearRatio = New System.Windows.Forms.TextBox
        Me.lblSampleInterval = New System.Windows.Forms.Label
        Me.cbSampleInterval = New System.Windows.Forms.ComboBox
        Me.grpBoxSampling = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpBoxGraph = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblSavGol = New System.Windows.Forms.Label
        Me.lblSmoothAccel = New System.Windows.Forms.Label
        Me.txtSGFilter = New System.Windows.Forms.TextBox
        Me.lbldeltaTime = New System.Windows.Forms.Label
        Me.txtDeltaTime = New System.Windows.Forms.TextBox
        Me.lblSmoothVelocity = New System.Windows.Forms.Label
        Me.txtSmoothVelocity = New System.Windows.Forms.TextBox
        Me.lblSmoothPos = New System.Windows.Forms.Label
        Me.txtSmoothPos = New System.Windows.Forms.TextBox
        Me.lblYAccelScale = New System.Windows.Forms.Label
        Me.txtYAccelMin = New System.Windows.Forms.TextBox
        Me.txtYAccelMax = New System.Windows.Forms.TextBox
        Me.lblYVeloScale = New System.Windows.Forms.Label
        Me.txtYVeloMin = New System.Windows.Forms.TextBox
        Me.txtYVeloMax = New System.Windows.Forms.TextBox
        Me.lblYPosScale = New System.Windows.Forms.Label
        Me.lblYAxisMax = New System.Windows.Forms.Label
        Me.lblYAxisMin = New System.Windows.Forms.Label
        Me.lblChartTitle = New System.Windows.Forms.Label
        Me.txtChartTitle = New System.Windows.Forms.TextBox
        Me.txtYPosMin = New System.Windows.Forms.TextBox
        Me.txtYPosMax = New System.Windows.Forms.TextBox
        Me.cbDisplayLogo = New System.Windows.Forms.CheckBox
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFilePrefix = New System.Windows.Forms.TextBox
        Me.grpBoxReport = New System.Windows.Forms.GroupBox
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.grpOpMode = New System.Windows.Forms.GroupBox
        Me.rbModeSimulator = New System.Windows.Forms.RadioButton
        Me.rbModeAnalyzer = New System.Windows.Forms.RadioButton
        Me.rbModeNormal = New System.Windows.Forms.RadioButton
        Me.txtActualLength = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpBoxCalibrate = New System.Windows.Forms.GroupBox
        Me.lbltxtError = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblmm = New System.Windows.Forms.Label
        Me.lblPosition = New System.Windows.Forms.Label
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCalibrate = New System.Windows.Forms.Button
        Me.txtAccess = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tmrAcknowledge = New System.Windows.Forms.Timer(Me.components)
        Me.grpBoxSampling.SuspendLayout()
        Me.grpBoxGraph.SuspendLayout()
        Me.grpBoxReport.SuspendLayout()
        Me.grpOpMode.SuspendLayout()
        Me.grpBoxCalibrate.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLogTime
        '
        Me.lblLogTime.AutoSize = True
        Me.lblLogTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogTime.Location = New System.Drawing.Point(18, 29)
        Me.lblLogTime.Name = "lblLogTime"
        Me.lblLogTime.Size = New System.Drawing.Size(143, 16)
        Me.lblLogTime.TabIndex = 0
        Me.lblLogTime.Text = "Acquisition Duration [s]"
        Me.lblLogTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimeMinutes
        '
        Me.lblTimeMinutes.AutoSize = True
        Me.lblTimeMinutes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeMinutes.Location = New System.Drawing.Point(254, 30)
        Me.lblTimeMinutes.Name = "lblTimeMinutes"
        Me.lblTimeMinutes.Size = New System.Drawing.Size(12, 16)
        Me.lblTimeMinutes.TabIndex = 4
        Me.lblTimeMinutes.Text = "."
        Me.lblTimeMinutes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(417, 431)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(198, 28)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(679, 431)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 28)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblGearRatio
        '
        Me.lblGearRatio.AutoSize = True
        Me.lblGearRatio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGearRatio.Location = New System.Drawing.Point(33, 86)
        Me.lblGearRatio.Name = "lblGearRatio"
        Me.lblGearRatio.Size = New System.Drawing.Size(113, 16)
        Me.lblGearRatio.TabIndex = 8
        Me.lblGearRatio.Text = "Wheel Diam [mm]"
        Me.lblGearRatio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLogTime
        '
        Me.txtLogTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLogTime.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogTime.Location = New System.Drawing.Point(171, 25)
        Me.txtLogTime.Name = "txtLogTime"
        Me.txtLogTime.Size = New System.Drawing.Size(76, 25)
        Me.txtLogTime.TabIndex = 11
        Me.txtLogTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGearRatio
        '
        Me.txtGearRatio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGearRatio.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGearRatio.Location = New System.Drawing.Point(47, 110)
        Me.txtGearRatio.Name = "txtGearRatio"
        Me.txtGearRatio.Size = New System.Drawing.Size(76, 25)
        Me.txtGearRatio.TabIndex = 13
        Me.txtGearRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSampleInterval
        '
        Me.lblSampleInterval.AutoSize = True
        Me.lblSampleInterval.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleInterval.Location = New System.Drawing.Point(35, 60)
        Me.lblSampleInterval.Name = "lblSampleInterval"
        Me.lblSampleInterval.Size = New System.Drawing.Size(126, 16)
        Me.lblSampleInterval.TabIndex = 14
        Me.lblSampleInterval.Text = "Sample Interval [ms]"
        Me.lblSampleInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbSampleInterval
        '
        Me.cbSampleInterval.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSampleInterval.FormattingEnabled = True
        Me.cbSampleInterval.Items.AddRange(New Object() {"    1", "    2", "    4", "    5", "   10", "   20", "   50", " 100"})
        Me.cbSampleInterval.Location = New System.Drawing.Point(173, 55)
        Me.cbSampleInterval.Name = "cbSampleInterval"
        Me.cbSampleInterval.Size = New System.Drawing.Size(75, 26)
        Me.cbSampleInterval.TabIndex = 16
        '
        'grpBoxSampling
        '
        Me.grpBoxSampling.Controls.Add(Me.lblLogTime)
        Me.grpBoxSampling.Controls.Add(Me.lblTimeMinutes)
        Me.grpBoxSampling.Controls.Add(Me.cbSampleInterval)
        Me.grpBoxSampling.Controls.Add(Me.Label1)
        Me.grpBoxSampling.Controls.Add(Me.lblSampleInterval)
        Me.grpBoxSampling.Controls.Add(Me.txtLogTime)
        Me.grpBoxSampling.Location = New System.Drawing.Point(32, 12)
        Me.grpBoxSampling.Name = "grpBoxSampling"
        Me.grpBoxSampling.Size = New System.Drawing.Size(379, 104)
        Me.grpBoxSampling.TabIndex = 20
        Me.grpBoxSampling.TabStop = False
        Me.grpBoxSampling.Text = "Aquisition Parameters"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(253, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Tag = ""
        Me.Label1.Text = "."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBoxGraph
        '
        Me.grpBoxGraph.Controls.Add(Me.Label5)
        Me.grpBoxGraph.Controls.Add(Me.Label4)
        Me.grpBoxGraph.Controls.Add(Me.lblSavGol)
        Me.grpBoxGraph.Controls.Add(Me.lblSmoothAccel)
        Me.grpBoxGraph.Controls.Add(Me.txtSGFilter)
        Me.grpBoxGraph.Controls.Add(Me.lbldeltaTime)
        Me.grpBoxGraph.Controls.Add(Me.txtDeltaTime)
        Me.grpBoxGraph.Controls.Add(Me.lblSmoothVelocity)
        Me.grpBoxGraph.Controls.Add(Me.txtSmoothVelocity)
        Me.grpBoxGraph.Controls.Add(Me.lblSmoothPos)
        Me.grpBoxGraph.Controls.Add(Me.txtSmoothPos)
        Me.grpBoxGraph.Controls.Add(Me.lblYAccelScale)
        Me.grpBoxGraph.Controls.Add(Me.txtYAccelMin)
        Me.grpBoxGraph.Controls.Add(Me.txtYAccelMax)
        Me.grpBoxGraph.Controls.Add(Me.lblYVeloScale)
        Me.grpBoxGraph.Controls.Add(Me.txtYVeloMin)
        Me.grpBoxGraph.Controls.Add(Me.txtYVeloMax)
        Me.grpBoxGraph.Controls.Add(Me.lblYPosScale)
        Me.grpBoxGraph.Controls.Add(Me.lblYAxisMax)
        Me.grpBoxGraph.Controls.Add(Me.lblYAxisMin)
        Me.grpBoxGraph.Controls.Add(Me.lblChartTitle)
        Me.grpBoxGraph.Controls.Add(Me.txtChartTitle)
        Me.grpBoxGraph.Controls.Add(Me.txtYPosMin)
        Me.grpBoxGraph.Controls.Add(Me.txtYPosMax)
        Me.grpBoxGraph.Location = New System.Drawing.Point(417, 12)
        Me.grpBoxGraph.Name = "grpBoxGraph"
        Me.grpBoxGraph.Size = New System.Drawing.Size(344, 274)
        Me.grpBoxGraph.TabIndex = 21
        Me.grpBoxGraph.TabStop = False
        Me.grpBoxGraph.Text = "Graph Settings"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(227, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "(moving avg)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(227, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "(moving avg)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSavGol
        '
        Me.lblSavGol.AutoSize = True
        Me.lblSavGol.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSavGol.Location = New System.Drawing.Point(227, 219)
        Me.lblSavGol.Name = "lblSavGol"
        Me.lblSavGol.Size = New System.Drawing.Size(88, 14)
        Me.lblSavGol.TabIndex = 36
        Me.lblSavGol.Text = "(Savitzky-Golay)"
        Me.lblSavGol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSmoothAccel
        '
        Me.lblSmoothAccel.AutoSize = True
        Me.lblSmoothAccel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmoothAccel.Location = New System.Drawing.Point(25, 215)
        Me.lblSmoothAccel.Name = "lblSmoothAccel"
        Me.lblSmoothAccel.Size = New System.Drawing.Size(94, 16)
        Me.lblSmoothAccel.TabIndex = 35
        Me.lblSmoothAccel.Text = "Smooth Accel."
        Me.lblSmoothAccel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSGFilter
        '
        Me.txtSGFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSGFilter.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSGFilter.Location = New System.Drawing.Point(148, 212)
        Me.txtSGFilter.Name = "txtSGFilter"
        Me.txtSGFilter.Size = New System.Drawing.Size(76, 25)
        Me.txtSGFilter.TabIndex = 34
        Me.txtSGFilter.Text = "11"
        Me.txtSGFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbldeltaTime
        '
        Me.lbldeltaTime.AutoSize = True
        Me.lbldeltaTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldeltaTime.Location = New System.Drawing.Point(32, 239)
        Me.lbldeltaTime.Name = "lbldeltaTime"
        Me.lbldeltaTime.Size = New System.Drawing.Size(87, 16)
        Me.lbldeltaTime.TabIndex = 33
        Me.lbldeltaTime.Text = "delta Time [n]"
        Me.lbldeltaTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDeltaTime
        '
        Me.txtDeltaTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDeltaTime.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeltaTime.Location = New System.Drawing.Point(148, 236)
        Me.txtDeltaTime.Name = "txtDeltaTime"
        Me.txtDeltaTime.Size = New System.Drawing.Size(76, 25)
        Me.txtDeltaTime.TabIndex = 32
        Me.txtDeltaTime.Text = "5"
        Me.txtDeltaTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSmoothVelocity
        '
        Me.lblSmoothVelocity.AutoSize = True
        Me.lblSmoothVelocity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmoothVelocity.Location = New System.Drawing.Point(15, 191)
        Me.lblSmoothVelocity.Name = "lblSmoothVelocity"
        Me.lblSmoothVelocity.Size = New System.Drawing.Size(104, 16)
        Me.lblSmoothVelocity.TabIndex = 31
        Me.lblSmoothVelocity.Text = "Smooth Velocity"
        Me.lblSmoothVelocity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSmoothVelocity
        '
        Me.txtSmoothVelocity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSmoothVelocity.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSmoothVelocity.Location = New System.Drawing.Point(148, 188)
        Me.txtSmoothVelocity.Name = "txtSmoothVelocity"
        Me.txtSmoothVelocity.Size = New System.Drawing.Size(76, 25)
        Me.txtSmoothVelocity.TabIndex = 30
        Me.txtSmoothVelocity.Text = "4"
        Me.txtSmoothVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSmoothPos
        '
        Me.lblSmoothPos.AutoSize = True
        Me.lblSmoothPos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmoothPos.Location = New System.Drawing.Point(15, 167)
        Me.lblSmoothPos.Name = "lblSmoothPos"
        Me.lblSmoothPos.Size = New System.Drawing.Size(104, 16)
        Me.lblSmoothPos.TabIndex = 29
        Me.lblSmoothPos.Text = "Smooth Position"
        Me.lblSmoothPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSmoothPos
        '
        Me.txtSmoothPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSmoothPos.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSmoothPos.Location = New System.Drawing.Point(148, 164)
        Me.txtSmoothPos.Name = "txtSmoothPos"
        Me.txtSmoothPos.Size = New System.Drawing.Size(76, 25)
        Me.txtSmoothPos.TabIndex = 28
        Me.txtSmoothPos.Text = "20"
        Me.txtSmoothPos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblYAccelScale
        '
        Me.lblYAccelScale.AutoSize = True
        Me.lblYAccelScale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYAccelScale.Location = New System.Drawing.Point(15, 136)
        Me.lblYAccelScale.Name = "lblYAccelScale"
        Me.lblYAccelScale.Size = New System.Drawing.Size(94, 16)
        Me.lblYAccelScale.TabIndex = 26
        Me.lblYAccelScale.Text = "Accel.   [m/s2]"
        Me.lblYAccelScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYAccelMin
        '
        Me.txtYAccelMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYAccelMin.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYAccelMin.Location = New System.Drawing.Point(148, 133)
        Me.txtYAccelMin.Name = "txtYAccelMin"
        Me.txtYAccelMin.Size = New System.Drawing.Size(76, 25)
        Me.txtYAccelMin.TabIndex = 24
        Me.txtYAccelMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtYAccelMax
        '
        Me.txtYAccelMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYAccelMax.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYAccelMax.Location = New System.Drawing.Point(255, 133)
        Me.txtYAccelMax.Name = "txtYAccelMax"
        Me.txtYAccelMax.Size = New System.Drawing.Size(76, 25)
        Me.txtYAccelMax.TabIndex = 25
        Me.txtYAccelMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblYVeloScale
        '
        Me.lblYVeloScale.AutoSize = True
        Me.lblYVeloScale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYVeloScale.Location = New System.Drawing.Point(21, 112)
        Me.lblYVeloScale.Name = "lblYVeloScale"
        Me.lblYVeloScale.Size = New System.Drawing.Size(87, 16)
        Me.lblYVeloScale.TabIndex = 23
        Me.lblYVeloScale.Text = "Speed   [m/s]"
        Me.lblYVeloScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYVeloMin
        '
        Me.txtYVeloMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYVeloMin.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYVeloMin.Location = New System.Drawing.Point(148, 109)
        Me.txtYVeloMin.Name = "txtYVeloMin"
        Me.txtYVeloMin.Size = New System.Drawing.Size(76, 25)
        Me.txtYVeloMin.TabIndex = 21
        Me.txtYVeloMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtYVeloMax
        '
        Me.txtYVeloMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYVeloMax.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYVeloMax.Location = New System.Drawing.Point(255, 109)
        Me.txtYVeloMax.Name = "txtYVeloMax"
        Me.txtYVeloMax.Size = New System.Drawing.Size(76, 25)
        Me.txtYVeloMax.TabIndex = 22
        Me.txtYVeloMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblYPosScale
        '
        Me.lblYPosScale.AutoSize = True
        Me.lblYPosScale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYPosScale.Location = New System.Drawing.Point(30, 88)
        Me.lblYPosScale.Name = "lblYPosScale"
        Me.lblYPosScale.Size = New System.Drawing.Size(78, 16)
        Me.lblYPosScale.TabIndex = 20
        Me.lblYPosScale.Text = "Position [m]"
        Me.lblYPosScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYAxisMax
        '
        Me.lblYAxisMax.AutoSize = True
        Me.lblYAxisMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYAxisMax.Location = New System.Drawing.Point(252, 65)
        Me.lblYAxisMax.Name = "lblYAxisMax"
        Me.lblYAxisMax.Size = New System.Drawing.Size(65, 16)
        Me.lblYAxisMax.TabIndex = 19
        Me.lblYAxisMax.Text = "Maximum"
        Me.lblYAxisMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYAxisMin
        '
        Me.lblYAxisMin.AutoSize = True
        Me.lblYAxisMin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYAxisMin.Location = New System.Drawing.Point(145, 65)
        Me.lblYAxisMin.Name = "lblYAxisMin"
        Me.lblYAxisMin.Size = New System.Drawing.Size(61, 16)
        Me.lblYAxisMin.TabIndex = 18
        Me.lblYAxisMin.Text = "Minimum"
        Me.lblYAxisMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblChartTitle
        '
        Me.lblChartTitle.AutoSize = True
        Me.lblChartTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChartTitle.Location = New System.Drawing.Point(8, 30)
        Me.lblChartTitle.Name = "lblChartTitle"
        Me.lblChartTitle.Size = New System.Drawing.Size(67, 16)
        Me.lblChartTitle.TabIndex = 17
        Me.lblChartTitle.Text = "Chart Title"
        Me.lblChartTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtChartTitle
        '
        Me.txtChartTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChartTitle.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChartTitle.Location = New System.Drawing.Point(90, 27)
        Me.txtChartTitle.Name = "txtChartTitle"
        Me.txtChartTitle.Size = New System.Drawing.Size(244, 25)
        Me.txtChartTitle.TabIndex = 16
        '
        'txtYPosMin
        '
        Me.txtYPosMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYPosMin.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYPosMin.Location = New System.Drawing.Point(148, 85)
        Me.txtYPosMin.Name = "txtYPosMin"
        Me.txtYPosMin.Size = New System.Drawing.Size(76, 25)
        Me.txtYPosMin.TabIndex = 11
        Me.txtYPosMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtYPosMax
        '
        Me.txtYPosMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYPosMax.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYPosMax.Location = New System.Drawing.Point(255, 85)
        Me.txtYPosMax.Name = "txtYPosMax"
        Me.txtYPosMax.Size = New System.Drawing.Size(76, 25)
        Me.txtYPosMax.TabIndex = 12
        Me.txtYPosMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbDisplayLogo
        '
        Me.cbDisplayLogo.AutoSize = True
        Me.cbDisplayLogo.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cbDisplayLogo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDisplayLogo.Location = New System.Drawing.Point(372, 420)
        Me.cbDisplayLogo.Name = "cbDisplayLogo"
        Me.cbDisplayLogo.Size = New System.Drawing.Size(39, 33)
        Me.cbDisplayLogo.TabIndex = 27
        Me.cbDisplayLogo.Text = "Logo"
        Me.cbDisplayLogo.UseVisualStyleBackColor = True
        '
        'txtLocation
        '
        Me.txtLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLocation.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocation.Location = New System.Drawing.Point(91, 22)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(237, 25)
        Me.txtLocation.TabIndex = 19
        '
        'lblLocation
        '
        Me.lblLocation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(13, 22)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(70, 24)
        Me.lblLocation.TabIndex = 17
        Me.lblLocation.Text = "Subject"
        Me.lblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(29, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "File Name Prefix"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFilePrefix
        '
        Me.txtFilePrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilePrefix.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilePrefix.Location = New System.Drawing.Point(158, 82)
        Me.txtFilePrefix.Name = "txtFilePrefix"
        Me.txtFilePrefix.Size = New System.Drawing.Size(170, 25)
        Me.txtFilePrefix.TabIndex = 13
        '
        'grpBoxReport
        '
        Me.grpBoxReport.Controls.Add(Me.txtComment)
        Me.grpBoxReport.Controls.Add(Me.lblComment)
        Me.grpBoxReport.Controls.Add(Me.txtFilePrefix)
        Me.grpBoxReport.Controls.Add(Me.txtLocation)
        Me.grpBoxReport.Controls.Add(Me.Label9)
        Me.grpBoxReport.Controls.Add(Me.lblLocation)
        Me.grpBoxReport.Location = New System.Drawing.Point(417, 292)
        Me.grpBoxReport.Name = "grpBoxReport"
        Me.grpBoxReport.Size = New System.Drawing.Size(337, 117)
        Me.grpBoxReport.TabIndex = 22
        Me.grpBoxReport.TabStop = False
        Me.grpBoxReport.Text = "Report Settings"
        '
        'txtComment
        '
        Me.txtComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComment.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.Location = New System.Drawing.Point(91, 52)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(237, 25)
        Me.txtComment.TabIndex = 21
        '
        'lblComment
        '
        Me.lblComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.Location = New System.Drawing.Point(15, 52)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(70, 24)
        Me.lblComment.TabIndex = 20
        Me.lblComment.Text = "Comment"
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpOpMode
        '
        Me.grpOpMode.Controls.Add(Me.rbModeSimulator)
        Me.grpOpMode.Controls.Add(Me.rbModeAnalyzer)
        Me.grpOpMode.Controls.Add(Me.rbModeNormal)
        Me.grpOpMode.Location = New System.Drawing.Point(32, 124)
        Me.grpOpMode.Name = "grpOpMode"
        Me.grpOpMode.Size = New System.Drawing.Size(376, 85)
        Me.grpOpMode.TabIndex = 24
        Me.grpOpMode.TabStop = False
        Me.grpOpMode.Text = "Operating Mode"
        '
        'rbModeSimulator
        '
        Me.rbModeSimulator.AutoSize = True
        Me.rbModeSimulator.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbModeSimulator.Location = New System.Drawing.Point(131, 57)
        Me.rbModeSimulator.Name = "rbModeSimulator"
        Me.rbModeSimulator.Size = New System.Drawing.Size(81, 20)
        Me.rbModeSimulator.TabIndex = 2
        Me.rbModeSimulator.TabStop = True
        Me.rbModeSimulator.Text = "Simulator"
        Me.rbModeSimulator.UseVisualStyleBackColor = True
        '
        'rbModeAnalyzer
        '
        Me.rbModeAnalyzer.AutoSize = True
        Me.rbModeAnalyzer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbModeAnalyzer.Location = New System.Drawing.Point(131, 36)
        Me.rbModeAnalyzer.Name = "rbModeAnalyzer"
        Me.rbModeAnalyzer.Size = New System.Drawing.Size(108, 20)
        Me.rbModeAnalyzer.TabIndex = 1
        Me.rbModeAnalyzer.TabStop = True
        Me.rbModeAnalyzer.Text = "Data Analyzer"
        Me.rbModeAnalyzer.UseVisualStyleBackColor = True
        '
        'rbModeNormal
        '
        Me.rbModeNormal.AutoSize = True
        Me.rbModeNormal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbModeNormal.Location = New System.Drawing.Point(131, 14)
        Me.rbModeNormal.Name = "rbModeNormal"
        Me.rbModeNormal.Size = New System.Drawing.Size(159, 20)
        Me.rbModeNormal.TabIndex = 0
        Me.rbModeNormal.TabStop = True
        Me.rbModeNormal.Text = "Normal Data Aquisition"
        Me.rbModeNormal.UseVisualStyleBackColor = True
        '
        'txtActualLength
        '
        Me.txtActualLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualLength.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActualLength.Location = New System.Drawing.Point(228, 108)
        Me.txtActualLength.Name = "txtActualLength"
        Me.txtActualLength.Size = New System.Drawing.Size(76, 25)
        Me.txtActualLength.TabIndex = 17
        Me.txtActualLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(206, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Actual Length [mm]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpBoxCalibrate
        '
        Me.grpBoxCalibrate.Controls.Add(Me.lbltxtError)
        Me.grpBoxCalibrate.Controls.Add(Me.Label3)
        Me.grpBoxCalibrate.Controls.Add(Me.lblmm)
        Me.grpBoxCalibrate.Controls.Add(Me.lblPosition)
        Me.grpBoxCalibrate.Controls.Add(Me.txtPosition)
        Me.grpBoxCalibrate.Controls.Add(Me.btnSave)
        Me.grpBoxCalibrate.Controls.Add(Me.btnCalibrate)
        Me.grpBoxCalibrate.Controls.Add(Me.Label2)
        Me.grpBoxCalibrate.Controls.Add(Me.txtActualLength)
        Me.grpBoxCalibrate.Controls.Add(Me.txtGearRatio)
        Me.grpBoxCalibrate.Controls.Add(Me.lblGearRatio)
        Me.grpBoxCalibrate.Location = New System.Drawing.Point(32, 230)
        Me.grpBoxCalibrate.Name = "grpBoxCalibrate"
        Me.grpBoxCalibrate.Size = New System.Drawing.Size(375, 185)
        Me.grpBoxCalibrate.TabIndex = 25
        Me.grpBoxCalibrate.TabStop = False
        Me.grpBoxCalibrate.Text = "Calibrate"
        '
        'lbltxtError
        '
        Me.lbltxtError.AutoSize = True
        Me.lbltxtError.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltxtError.Location = New System.Drawing.Point(239, 152)
        Me.lbltxtError.Name = "lbltxtError"
        Me.lbltxtError.Size = New System.Drawing.Size(39, 16)
        Me.lbltxtError.TabIndex = 25
        Me.lbltxtError.Text = "Enter"
        Me.lbltxtError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(241, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Enter"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmm
        '
        Me.lblmm.AutoSize = True
        Me.lblmm.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmm.Location = New System.Drawing.Point(241, 28)
        Me.lblmm.Name = "lblmm"
        Me.lblmm.Size = New System.Drawing.Size(47, 16)
        Me.lblmm.TabIndex = 23
        Me.lblmm.Text = "counts"
        Me.lblmm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.Location = New System.Drawing.Point(58, 28)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(55, 16)
        Me.lblPosition.TabIndex = 22
        Me.lblPosition.Text = "Position"
        Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPosition
        '
        Me.txtPosition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPosition.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition.Location = New System.Drawing.Point(119, 20)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(116, 32)
        Me.txtPosition.TabIndex = 21
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(131, 149)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(93, 23)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "SAVE"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCalibrate
        '
        Me.btnCalibrate.Location = New System.Drawing.Point(129, 110)
        Me.btnCalibrate.Name = "btnCalibrate"
        Me.btnCalibrate.Size = New System.Drawing.Size(93, 23)
        Me.btnCalibrate.TabIndex = 19
        Me.btnCalibrate.Text = "<-- Calibrate -->"
        Me.btnCalibrate.UseVisualStyleBackColor = True
        '
        'txtAccess
        '
        Me.txtAccess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccess.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccess.Location = New System.Drawing.Point(115, 425)
        Me.txtAccess.Name = "txtAccess"
        Me.txtAccess.Size = New System.Drawing.Size(124, 22)
        Me.txtAccess.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(29, 429)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 15)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Access Code:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrAcknowledge
        '
        Me.tmrAcknowledge.Interval = 2000
        '
        'frmParameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 468)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAccess)
        Me.Controls.Add(Me.grpBoxCalibrate)
        Me.Controls.Add(Me.grpOpMode)
        Me.Controls.Add(Me.grpBoxReport)
        Me.Controls.Add(Me.grpBoxGraph)
        Me.Controls.Add(Me.grpBoxSampling)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbDisplayLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(780, 500)
        Me.MinimumSize = New System.Drawing.Size(760, 300)
        Me.Name = "frmParameters"
        Me.Text = "Parameter Settings"
        Me.grpBoxSampling.ResumeLayout(False)
        Me.grpBoxSampling.PerformLayout()
        Me.grpBoxGraph.ResumeLayout(False)
        Me.grpBoxGraph.PerformLayout()
        Me.grpBoxReport.ResumeLayout(False)
        Me.grpBoxReport.PerformLayout()
        Me.grpOpMode.ResumeLayout(False)
        Me.grpOpMode.PerformLayout()
        Me.grpBoxCalibrate.ResumeLayout(False)
        Me.grpBoxCalibrate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLogTime As System.Windows.Forms.Label
    Friend WithEvents lblTimeMinutes As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblGearRatio As System.Windows.Forms.Label
    Friend WithEvents txtLogTime As System.Windows.Forms.TextBox
    Friend WithEvents txtGearRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblSampleInterval As System.Windows.Forms.Label
    Friend WithEvents cbSampleInterval As System.Windows.Forms.ComboBox
    Friend WithEvents grpBoxSampling As System.Windows.Forms.GroupBox
    Friend WithEvents grpBoxGraph As System.Windows.Forms.GroupBox
    Friend WithEvents lblChartTitle As System.Windows.Forms.Label
    Friend WithEvents txtChartTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtYPosMin As System.Windows.Forms.TextBox
    Friend WithEvents txtYPosMax As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFilePrefix As System.Windows.Forms.TextBox
    Friend WithEvents grpBoxReport As System.Windows.Forms.GroupBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents grpOpMode As System.Windows.Forms.GroupBox
    Friend WithEvents rbModeSimulator As System.Windows.Forms.RadioButton
    Friend WithEvents rbModeAnalyzer As System.Windows.Forms.RadioButton
    Friend WithEvents rbModeNormal As System.Windows.Forms.RadioButton
    Friend WithEvents lblYAxisMin As System.Windows.Forms.Label
    Friend WithEvents lblYAxisMax As System.Windows.Forms.Label
    Friend WithEvents lblYAccelScale As System.Windows.Forms.Label
    Friend WithEvents txtYAccelMin As System.Windows.Forms.TextBox
    Friend WithEvents txtYAccelMax As System.Windows.Forms.TextBox
    Friend WithEvents lblYVeloScale As System.Windows.Forms.Label
    Friend WithEvents txtYVeloMin As System.Windows.Forms.TextBox
    Friend WithEvents txtYVeloMax As System.Windows.Forms.TextBox
    Friend WithEvents lblYPosScale As System.Windows.Forms.Label
    Friend WithEvents cbDisplayLogo As System.Windows.Forms.CheckBox
    Friend WithEvents lblSmoothPos As System.Windows.Forms.Label
    Friend WithEvents txtSmoothPos As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtActualLength As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpBoxCalibrate As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblmm As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCalibrate As System.Windows.Forms.Button
    Friend WithEvents lbltxtError As System.Windows.Forms.Label
    Friend WithEvents lbldeltaTime As System.Windows.Forms.Label
    Friend WithEvents txtDeltaTime As System.Windows.Forms.TextBox
    Friend WithEvents lblSmoothVelocity As System.Windows.Forms.Label
    Friend WithEvents txtSmoothVelocity As System.Windows.Forms.TextBox
    Friend WithEvents lblSavGol As System.Windows.Forms.Label
    Friend WithEvents lblSmoothAccel As System.Windows.Forms.Label
    Friend WithEvents txtSGFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAccess As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tmrAcknowledge As System.Windows.Forms.Timer
End Class
