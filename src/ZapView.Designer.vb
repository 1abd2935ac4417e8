<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZapView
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZapView))
        Me.tbMainCtrl = New System.Windows.Forms.TabControl()
        Me.tbSysInfo = New System.Windows.Forms.TabPage()
        Me.btnSetEEPROM = New System.Windows.Forms.Button()
        Me.lblStatusDemo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSysStat = New System.Windows.Forms.TextBox()
        Me.pbarLevel = New System.Windows.Forms.ProgressBar()
        Me.lblCounts1 = New System.Windows.Forms.Label()
        Me.cbDirection = New System.Windows.Forms.CheckBox()
        Me.txtPosition = New System.Windows.Forms.TextBox()
        Me.txtSetPosition = New System.Windows.Forms.TextBox()
        Me.btnSetPosition = New System.Windows.Forms.Button()
        Me.lblModelInfo = New System.Windows.Forms.Label()
        Me.lblModelDescription = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.AGauge1 = New MicGauges.AGauge()
        Me.tbuserContrrols = New System.Windows.Forms.TabPage()
        Me.btnSetEEPROM2 = New System.Windows.Forms.Button()
        Me.btnClearErrCount = New System.Windows.Forms.Button()
        Me.btnClearError = New System.Windows.Forms.Button()
        Me.lblErrorTbl = New System.Windows.Forms.Label()
        Me.lblSetValues = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnGetPosCount = New System.Windows.Forms.Button()
        Me.btnGetErrors = New System.Windows.Forms.Button()
        Me.lstErrors = New System.Windows.Forms.ListView()
        Me.btnGetResolution = New System.Windows.Forms.Button()
        Me.txtSetResolution = New System.Windows.Forms.TextBox()
        Me.txtGetResolution = New System.Windows.Forms.TextBox()
        Me.btnSetResolution = New System.Windows.Forms.Button()
        Me.txtSetTurnCounter = New System.Windows.Forms.TextBox()
        Me.txtGetTurnCounter = New System.Windows.Forms.TextBox()
        Me.btnGetTurnCounter = New System.Windows.Forms.Button()
        Me.btnSetTurnCounter = New System.Windows.Forms.Button()
        Me.txtSetResetValue = New System.Windows.Forms.TextBox()
        Me.txtGetResetValue = New System.Windows.Forms.TextBox()
        Me.btnGetResetValue = New System.Windows.Forms.Button()
        Me.btnSetResetValue = New System.Windows.Forms.Button()
        Me.txtSetIMode = New System.Windows.Forms.TextBox()
        Me.txtGetIMode = New System.Windows.Forms.TextBox()
        Me.btnGetIMode = New System.Windows.Forms.Button()
        Me.btnSetIMode = New System.Windows.Forms.Button()
        Me.txtSetIScale = New System.Windows.Forms.TextBox()
        Me.txtGetIScale = New System.Windows.Forms.TextBox()
        Me.btnGetIScale = New System.Windows.Forms.Button()
        Me.btnSetIScale = New System.Windows.Forms.Button()
        Me.txtSetVoltMode = New System.Windows.Forms.TextBox()
        Me.txtGetVoltMode = New System.Windows.Forms.TextBox()
        Me.btnGetVoltMode = New System.Windows.Forms.Button()
        Me.btnSetVoltMode = New System.Windows.Forms.Button()
        Me.txtSetVoltScale = New System.Windows.Forms.TextBox()
        Me.txtGetVoltScale = New System.Windows.Forms.TextBox()
        Me.btnGetVoltScale = New System.Windows.Forms.Button()
        Me.btnSetVoltScale = New System.Windows.Forms.Button()
        Me.txtSetPosOffset = New System.Windows.Forms.TextBox()
        Me.btnSetPosOffset = New System.Windows.Forms.Button()
        Me.txtGetPositionCount = New System.Windows.Forms.TextBox()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.tbParameterList = New System.Windows.Forms.TabPage()
        Me.btnDiarep = New System.Windows.Forms.Button()
        Me.btnGetParams = New System.Windows.Forms.Button()
        Me.btnsaveParams = New System.Windows.Forms.Button()
        Me.btnRefreshList = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tbFrequency = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pbJ11 = New System.Windows.Forms.PictureBox()
        Me.pbUSB = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTimeStd = New System.Windows.Forms.Label()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.cbFTest = New System.Windows.Forms.CheckBox()
        Me.tmrGetPos = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFTest = New System.Windows.Forms.Timer(Me.components)
        Me.tbMainCtrl.SuspendLayout()
        Me.tbSysInfo.SuspendLayout()
        Me.tbuserContrrols.SuspendLayout()
        Me.tbParameterList.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbFrequency.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbJ11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbUSB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbMainCtrl
        '
        Me.tbMainCtrl.Controls.Add(Me.tbSysInfo)
        Me.tbMainCtrl.Controls.Add(Me.tbuserContrrols)
        Me.tbMainCtrl.Controls.Add(Me.tbParameterList)
        Me.tbMainCtrl.Controls.Add(Me.tbFrequency)
        Me.tbMainCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbMainCtrl.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbMainCtrl.Location = New System.Drawing.Point(0, 0)
        Me.tbMainCtrl.Name = "tbMainCtrl"
        Me.tbMainCtrl.SelectedIndex = 0
        Me.tbMainCtrl.Size = New System.Drawing.Size(826, 595)
        Me.tbMainCtrl.TabIndex = 0
        '
        'tbSysInfo
        '
        Me.tbSysInfo.Controls.Add(Me.btnSetEEPROM)
        Me.tbSysInfo.Controls.Add(Me.lblStatusDemo)
        Me.tbSysInfo.Controls.Add(Me.Label4)
        Me.tbSysInfo.Controls.Add(Me.Label2)
        Me.tbSysInfo.Controls.Add(Me.txtSysStat)
        Me.tbSysInfo.Controls.Add(Me.pbarLevel)
        Me.tbSysInfo.Controls.Add(Me.lblCounts1)
        Me.tbSysInfo.Controls.Add(Me.cbDirection)
        Me.tbSysInfo.Controls.Add(Me.txtPosition)
        Me.tbSysInfo.Controls.Add(Me.txtSetPosition)
        Me.tbSysInfo.Controls.Add(Me.btnSetPosition)
        Me.tbSysInfo.Controls.Add(Me.lblModelInfo)
        Me.tbSysInfo.Controls.Add(Me.lblModelDescription)
        Me.tbSysInfo.Controls.Add(Me.ShapeContainer1)
        Me.tbSysInfo.Controls.Add(Me.AGauge1)
        Me.tbSysInfo.Location = New System.Drawing.Point(4, 27)
        Me.tbSysInfo.Name = "tbSysInfo"
        Me.tbSysInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSysInfo.Size = New System.Drawing.Size(818, 564)
        Me.tbSysInfo.TabIndex = 2
        Me.tbSysInfo.Text = "System Information"
        Me.tbSysInfo.UseVisualStyleBackColor = True
        '
        'btnSetEEPROM
        '
        Me.btnSetEEPROM.BackColor = System.Drawing.Color.Red
        Me.btnSetEEPROM.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetEEPROM.ForeColor = System.Drawing.Color.Yellow
        Me.btnSetEEPROM.Location = New System.Drawing.Point(694, 288)
        Me.btnSetEEPROM.Name = "btnSetEEPROM"
        Me.btnSetEEPROM.Size = New System.Drawing.Size(84, 44)
        Me.btnSetEEPROM.TabIndex = 27
        Me.btnSetEEPROM.Text = "Save to EEPROM"
        Me.btnSetEEPROM.UseVisualStyleBackColor = False
        Me.btnSetEEPROM.Visible = False
        '
        'lblStatusDemo
        '
        Me.lblStatusDemo.AutoSize = True
        Me.lblStatusDemo.Location = New System.Drawing.Point(586, 369)
        Me.lblStatusDemo.Name = "lblStatusDemo"
        Me.lblStatusDemo.Size = New System.Drawing.Size(0, 18)
        Me.lblStatusDemo.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(396, 372)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 18)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Status"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(396, 398)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 18)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Optical Level"
        '
        'txtSysStat
        '
        Me.txtSysStat.Location = New System.Drawing.Point(504, 365)
        Me.txtSysStat.Name = "txtSysStat"
        Me.txtSysStat.Size = New System.Drawing.Size(74, 25)
        Me.txtSysStat.TabIndex = 23
        Me.txtSysStat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pbarLevel
        '
        Me.pbarLevel.ForeColor = System.Drawing.Color.Red
        Me.pbarLevel.Location = New System.Drawing.Point(504, 396)
        Me.pbarLevel.MarqueeAnimationSpeed = 0
        Me.pbarLevel.Maximum = 600
        Me.pbarLevel.Name = "pbarLevel"
        Me.pbarLevel.Size = New System.Drawing.Size(256, 23)
        Me.pbarLevel.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbarLevel.TabIndex = 22
        Me.pbarLevel.Value = 50
        '
        'lblCounts1
        '
        Me.lblCounts1.AutoSize = True
        Me.lblCounts1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounts1.Location = New System.Drawing.Point(679, 149)
        Me.lblCounts1.Name = "lblCounts1"
        Me.lblCounts1.Size = New System.Drawing.Size(56, 17)
        Me.lblCounts1.TabIndex = 20
        Me.lblCounts1.Text = "counts "
        '
        'cbDirection
        '
        Me.cbDirection.AutoSize = True
        Me.cbDirection.BackColor = System.Drawing.Color.White
        Me.cbDirection.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDirection.Location = New System.Drawing.Point(563, 310)
        Me.cbDirection.Name = "cbDirection"
        Me.cbDirection.Size = New System.Drawing.Size(110, 20)
        Me.cbDirection.TabIndex = 17
        Me.cbDirection.Text = "CCW-Rotation"
        Me.cbDirection.UseVisualStyleBackColor = False
        '
        'txtPosition
        '
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtPosition.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPosition.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition.Location = New System.Drawing.Point(120, 386)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(257, 32)
        Me.txtPosition.TabIndex = 2
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSetPosition
        '
        Me.txtSetPosition.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPosition.Location = New System.Drawing.Point(557, 142)
        Me.txtSetPosition.Name = "txtSetPosition"
        Me.txtSetPosition.Size = New System.Drawing.Size(116, 29)
        Me.txtSetPosition.TabIndex = 1
        Me.txtSetPosition.Text = "0"
        Me.txtSetPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetPosition
        '
        Me.btnSetPosition.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPosition.Location = New System.Drawing.Point(427, 146)
        Me.btnSetPosition.Name = "btnSetPosition"
        Me.btnSetPosition.Size = New System.Drawing.Size(124, 25)
        Me.btnSetPosition.TabIndex = 0
        Me.btnSetPosition.Text = "Set new Position"
        Me.btnSetPosition.UseVisualStyleBackColor = True
        '
        'lblModelInfo
        '
        Me.lblModelInfo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelInfo.Location = New System.Drawing.Point(384, 31)
        Me.lblModelInfo.Name = "lblModelInfo"
        Me.lblModelInfo.Size = New System.Drawing.Size(110, 96)
        Me.lblModelInfo.TabIndex = 9
        Me.lblModelInfo.Text = "MR330"
        '
        'lblModelDescription
        '
        Me.lblModelDescription.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelDescription.Location = New System.Drawing.Point(257, 31)
        Me.lblModelDescription.Name = "lblModelDescription"
        Me.lblModelDescription.Size = New System.Drawing.Size(121, 96)
        Me.lblModelDescription.TabIndex = 8
        Me.lblModelDescription.Text = "Model:"
        Me.lblModelDescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(812, 558)
        Me.ShapeContainer1.TabIndex = 16
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BackColor = System.Drawing.Color.White
        Me.RectangleShape2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RectangleShape2.BorderColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.RectangleShape2.FillColor = System.Drawing.SystemColors.ControlLightLight
        Me.RectangleShape2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape2.Location = New System.Drawing.Point(556, 304)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(116, 24)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(116, 131)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(259, 284)
        '
        'AGauge1
        '
        Me.AGauge1.BackColor = System.Drawing.SystemColors.Control
        Me.AGauge1.BaseArcColor = System.Drawing.Color.Gray
        Me.AGauge1.BaseArcRadius = 100
        Me.AGauge1.BaseArcStart = 270
        Me.AGauge1.BaseArcSweep = 360
        Me.AGauge1.BaseArcWidth = 1
        Me.AGauge1.Cap_Idx = CType(1, Byte)
        Me.AGauge1.CapColors = New System.Drawing.Color() {System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black, System.Drawing.Color.Black}
        Me.AGauge1.CapPosition = New System.Drawing.Point(10, 10)
        Me.AGauge1.CapsPosition = New System.Drawing.Point() {New System.Drawing.Point(10, 10), New System.Drawing.Point(10, 10), New System.Drawing.Point(10, 10), New System.Drawing.Point(10, 10), New System.Drawing.Point(10, 10)}
        Me.AGauge1.CapsText = New String() {"", "", "", "", ""}
        Me.AGauge1.CapText = ""
        Me.AGauge1.Center = New System.Drawing.Point(130, 130)
        Me.AGauge1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.AGauge1.Location = New System.Drawing.Point(120, 135)
        Me.AGauge1.MaxValue = 359.0!
        Me.AGauge1.MinValue = 0!
        Me.AGauge1.Name = "AGauge1"
        Me.AGauge1.NeedleColor1 = MicGauges.AGauge.NeedleColorEnum.Gray
        Me.AGauge1.NeedleColor2 = System.Drawing.Color.DimGray
        Me.AGauge1.NeedleRadius = 99
        Me.AGauge1.NeedleType = 0
        Me.AGauge1.NeedleWidth = 3
        Me.AGauge1.Range_Idx = CType(0, Byte)
        Me.AGauge1.RangeColor = System.Drawing.Color.LightGreen
        Me.AGauge1.RangeEnabled = True
        Me.AGauge1.RangeEndValue = 359.0!
        Me.AGauge1.RangeInnerRadius = 85
        Me.AGauge1.RangeOuterRadius = 99
        Me.AGauge1.RangesColor = New System.Drawing.Color() {System.Drawing.Color.LightGreen, System.Drawing.Color.White, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control, System.Drawing.SystemColors.Control}
        Me.AGauge1.RangesEnabled = New Boolean() {True, True, True, False, False}
        Me.AGauge1.RangesEndValue = New Single() {359.0!, 359.0!, 359.0!, 0!, 0!}
        Me.AGauge1.RangesInnerRadius = New Integer() {85, 5, 128, 70, 70}
        Me.AGauge1.RangesOuterRadius = New Integer() {99, 84, 200, 80, 80}
        Me.AGauge1.RangesStartValue = New Single() {0!, 0!, 0!, 0!, 0!}
        Me.AGauge1.RangeStartValue = 0!
        Me.AGauge1.ScaleLinesInterColor = System.Drawing.Color.Black
        Me.AGauge1.ScaleLinesInterInnerRadius = 90
        Me.AGauge1.ScaleLinesInterOuterRadius = 98
        Me.AGauge1.ScaleLinesInterWidth = 1
        Me.AGauge1.ScaleLinesMajorColor = System.Drawing.Color.Black
        Me.AGauge1.ScaleLinesMajorInnerRadius = 85
        Me.AGauge1.ScaleLinesMajorOuterRadius = 100
        Me.AGauge1.ScaleLinesMajorStepValue = 30.0!
        Me.AGauge1.ScaleLinesMajorWidth = 2
        Me.AGauge1.ScaleLinesMinorColor = System.Drawing.Color.Gray
        Me.AGauge1.ScaleLinesMinorInnerRadius = 90
        Me.AGauge1.ScaleLinesMinorNumOf = 5
        Me.AGauge1.ScaleLinesMinorOuterRadius = 98
        Me.AGauge1.ScaleLinesMinorWidth = 1
        Me.AGauge1.ScaleNumbersColor = System.Drawing.Color.Black
        Me.AGauge1.ScaleNumbersFormat = Nothing
        Me.AGauge1.ScaleNumbersOrigin = 360
        Me.AGauge1.ScaleNumbersRadius = 114
        Me.AGauge1.ScaleNumbersRotation = 0
        Me.AGauge1.ScaleNumbersStartScaleLine = 0
        Me.AGauge1.ScaleNumbersStepScaleLines = 1
        Me.AGauge1.Size = New System.Drawing.Size(258, 257)
        Me.AGauge1.TabIndex = 3
        Me.AGauge1.Text = "AGauge1"
        Me.AGauge1.Value = 0!
        '
        'tbuserContrrols
        '
        Me.tbuserContrrols.Controls.Add(Me.btnSetEEPROM2)
        Me.tbuserContrrols.Controls.Add(Me.btnClearErrCount)
        Me.tbuserContrrols.Controls.Add(Me.btnClearError)
        Me.tbuserContrrols.Controls.Add(Me.lblErrorTbl)
        Me.tbuserContrrols.Controls.Add(Me.lblSetValues)
        Me.tbuserContrrols.Controls.Add(Me.Label1)
        Me.tbuserContrrols.Controls.Add(Me.btnGetPosCount)
        Me.tbuserContrrols.Controls.Add(Me.btnGetErrors)
        Me.tbuserContrrols.Controls.Add(Me.lstErrors)
        Me.tbuserContrrols.Controls.Add(Me.btnGetResolution)
        Me.tbuserContrrols.Controls.Add(Me.txtSetResolution)
        Me.tbuserContrrols.Controls.Add(Me.txtGetResolution)
        Me.tbuserContrrols.Controls.Add(Me.btnSetResolution)
        Me.tbuserContrrols.Controls.Add(Me.txtSetTurnCounter)
        Me.tbuserContrrols.Controls.Add(Me.txtGetTurnCounter)
        Me.tbuserContrrols.Controls.Add(Me.btnGetTurnCounter)
        Me.tbuserContrrols.Controls.Add(Me.btnSetTurnCounter)
        Me.tbuserContrrols.Controls.Add(Me.txtSetResetValue)
        Me.tbuserContrrols.Controls.Add(Me.txtGetResetValue)
        Me.tbuserContrrols.Controls.Add(Me.btnGetResetValue)
        Me.tbuserContrrols.Controls.Add(Me.btnSetResetValue)
        Me.tbuserContrrols.Controls.Add(Me.txtSetIMode)
        Me.tbuserContrrols.Controls.Add(Me.txtGetIMode)
        Me.tbuserContrrols.Controls.Add(Me.btnGetIMode)
        Me.tbuserContrrols.Controls.Add(Me.btnSetIMode)
        Me.tbuserContrrols.Controls.Add(Me.txtSetIScale)
        Me.tbuserContrrols.Controls.Add(Me.txtGetIScale)
        Me.tbuserContrrols.Controls.Add(Me.btnGetIScale)
        Me.tbuserContrrols.Controls.Add(Me.btnSetIScale)
        Me.tbuserContrrols.Controls.Add(Me.txtSetVoltMode)
        Me.tbuserContrrols.Controls.Add(Me.txtGetVoltMode)
        Me.tbuserContrrols.Controls.Add(Me.btnGetVoltMode)
        Me.tbuserContrrols.Controls.Add(Me.btnSetVoltMode)
        Me.tbuserContrrols.Controls.Add(Me.txtSetVoltScale)
        Me.tbuserContrrols.Controls.Add(Me.txtGetVoltScale)
        Me.tbuserContrrols.Controls.Add(Me.btnGetVoltScale)
        Me.tbuserContrrols.Controls.Add(Me.btnSetVoltScale)
        Me.tbuserContrrols.Controls.Add(Me.txtSetPosOffset)
        Me.tbuserContrrols.Controls.Add(Me.btnSetPosOffset)
        Me.tbuserContrrols.Controls.Add(Me.txtGetPositionCount)
        Me.tbuserContrrols.Controls.Add(Me.ShapeContainer2)
        Me.tbuserContrrols.Location = New System.Drawing.Point(4, 27)
        Me.tbuserContrrols.Name = "tbuserContrrols"
        Me.tbuserContrrols.Padding = New System.Windows.Forms.Padding(3)
        Me.tbuserContrrols.Size = New System.Drawing.Size(818, 564)
        Me.tbuserContrrols.TabIndex = 3
        Me.tbuserContrrols.Text = "User Controls"
        Me.tbuserContrrols.UseVisualStyleBackColor = True
        '
        'btnSetEEPROM2
        '
        Me.btnSetEEPROM2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetEEPROM2.Location = New System.Drawing.Point(458, 477)
        Me.btnSetEEPROM2.Name = "btnSetEEPROM2"
        Me.btnSetEEPROM2.Size = New System.Drawing.Size(80, 54)
        Me.btnSetEEPROM2.TabIndex = 152
        Me.btnSetEEPROM2.Text = "Save to EEPROM"
        '
        'btnClearErrCount
        '
        Me.btnClearErrCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearErrCount.Location = New System.Drawing.Point(575, 508)
        Me.btnClearErrCount.Name = "btnClearErrCount"
        Me.btnClearErrCount.Size = New System.Drawing.Size(224, 23)
        Me.btnClearErrCount.TabIndex = 151
        Me.btnClearErrCount.TabStop = False
        Me.btnClearErrCount.Text = "Clear Error Counts  FC05-6"
        '
        'btnClearError
        '
        Me.btnClearError.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearError.Location = New System.Drawing.Point(576, 481)
        Me.btnClearError.Name = "btnClearError"
        Me.btnClearError.Size = New System.Drawing.Size(223, 23)
        Me.btnClearError.TabIndex = 150
        Me.btnClearError.TabStop = False
        Me.btnClearError.Text = "Clear Status  FC05-5"
        '
        'lblErrorTbl
        '
        Me.lblErrorTbl.AutoSize = True
        Me.lblErrorTbl.Location = New System.Drawing.Point(573, 36)
        Me.lblErrorTbl.Name = "lblErrorTbl"
        Me.lblErrorTbl.Size = New System.Drawing.Size(173, 18)
        Me.lblErrorTbl.TabIndex = 149
        Me.lblErrorTbl.Text = "Request Error && Status"
        '
        'lblSetValues
        '
        Me.lblSetValues.AutoSize = True
        Me.lblSetValues.Location = New System.Drawing.Point(235, 31)
        Me.lblSetValues.Name = "lblSetValues"
        Me.lblSetValues.Size = New System.Drawing.Size(160, 18)
        Me.lblSetValues.TabIndex = 147
        Me.lblSetValues.Text = "Set Parameter Values"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(196, 18)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = "Request Parameter Values"
        '
        'btnGetPosCount
        '
        Me.btnGetPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPosCount.Location = New System.Drawing.Point(20, 75)
        Me.btnGetPosCount.Name = "btnGetPosCount"
        Me.btnGetPosCount.Size = New System.Drawing.Size(110, 27)
        Me.btnGetPosCount.TabIndex = 142
        Me.btnGetPosCount.Text = "Position Count [001]"
        '
        'btnGetErrors
        '
        Me.btnGetErrors.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetErrors.Location = New System.Drawing.Point(575, 443)
        Me.btnGetErrors.Name = "btnGetErrors"
        Me.btnGetErrors.Size = New System.Drawing.Size(224, 32)
        Me.btnGetErrors.TabIndex = 140
        Me.btnGetErrors.TabStop = False
        Me.btnGetErrors.Text = "Get All Error Registers"
        '
        'lstErrors
        '
        Me.lstErrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstErrors.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lstErrors.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstErrors.Location = New System.Drawing.Point(575, 62)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.Size = New System.Drawing.Size(224, 374)
        Me.lstErrors.TabIndex = 139
        Me.lstErrors.UseCompatibleStateImageBehavior = False
        '
        'btnGetResolution
        '
        Me.btnGetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetResolution.Location = New System.Drawing.Point(20, 156)
        Me.btnGetResolution.Name = "btnGetResolution"
        Me.btnGetResolution.Size = New System.Drawing.Size(110, 27)
        Me.btnGetResolution.TabIndex = 138
        Me.btnGetResolution.Text = "Resolution  [137]"
        '
        'txtSetResolution
        '
        Me.txtSetResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetResolution.Location = New System.Drawing.Point(352, 162)
        Me.txtSetResolution.Name = "txtSetResolution"
        Me.txtSetResolution.Size = New System.Drawing.Size(80, 20)
        Me.txtSetResolution.TabIndex = 129
        Me.txtSetResolution.Text = "14"
        Me.txtSetResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetResolution
        '
        Me.txtGetResolution.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetResolution.Location = New System.Drawing.Point(138, 163)
        Me.txtGetResolution.Name = "txtGetResolution"
        Me.txtGetResolution.ReadOnly = True
        Me.txtGetResolution.Size = New System.Drawing.Size(76, 20)
        Me.txtGetResolution.TabIndex = 128
        Me.txtGetResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetResolution
        '
        Me.btnSetResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetResolution.Location = New System.Drawing.Point(235, 156)
        Me.btnSetResolution.Name = "btnSetResolution"
        Me.btnSetResolution.Size = New System.Drawing.Size(111, 27)
        Me.btnSetResolution.TabIndex = 127
        Me.btnSetResolution.Text = "Set Resolution  [137]"
        '
        'txtSetTurnCounter
        '
        Me.txtSetTurnCounter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetTurnCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetTurnCounter.Location = New System.Drawing.Point(352, 131)
        Me.txtSetTurnCounter.Name = "txtSetTurnCounter"
        Me.txtSetTurnCounter.Size = New System.Drawing.Size(80, 20)
        Me.txtSetTurnCounter.TabIndex = 126
        Me.txtSetTurnCounter.Text = "6"
        Me.txtSetTurnCounter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetTurnCounter
        '
        Me.txtGetTurnCounter.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetTurnCounter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetTurnCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetTurnCounter.Location = New System.Drawing.Point(138, 132)
        Me.txtGetTurnCounter.Name = "txtGetTurnCounter"
        Me.txtGetTurnCounter.ReadOnly = True
        Me.txtGetTurnCounter.Size = New System.Drawing.Size(76, 20)
        Me.txtGetTurnCounter.TabIndex = 125
        Me.txtGetTurnCounter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetTurnCounter
        '
        Me.btnGetTurnCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetTurnCounter.Location = New System.Drawing.Point(20, 123)
        Me.btnGetTurnCounter.Name = "btnGetTurnCounter"
        Me.btnGetTurnCounter.Size = New System.Drawing.Size(110, 27)
        Me.btnGetTurnCounter.TabIndex = 124
        Me.btnGetTurnCounter.Text = "Turn Counter [136]"
        '
        'btnSetTurnCounter
        '
        Me.btnSetTurnCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetTurnCounter.Location = New System.Drawing.Point(235, 125)
        Me.btnSetTurnCounter.Name = "btnSetTurnCounter"
        Me.btnSetTurnCounter.Size = New System.Drawing.Size(111, 27)
        Me.btnSetTurnCounter.TabIndex = 123
        Me.btnSetTurnCounter.Text = "Set Turn Cntr [136]"
        '
        'txtSetResetValue
        '
        Me.txtSetResetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetResetValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetResetValue.Location = New System.Drawing.Point(352, 355)
        Me.txtSetResetValue.Name = "txtSetResetValue"
        Me.txtSetResetValue.Size = New System.Drawing.Size(80, 21)
        Me.txtSetResetValue.TabIndex = 122
        Me.txtSetResetValue.Text = "0"
        Me.txtSetResetValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetResetValue
        '
        Me.txtGetResetValue.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetResetValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetResetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetResetValue.Location = New System.Drawing.Point(138, 356)
        Me.txtGetResetValue.Name = "txtGetResetValue"
        Me.txtGetResetValue.ReadOnly = True
        Me.txtGetResetValue.Size = New System.Drawing.Size(76, 20)
        Me.txtGetResetValue.TabIndex = 121
        Me.txtGetResetValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetResetValue
        '
        Me.btnGetResetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetResetValue.Location = New System.Drawing.Point(23, 347)
        Me.btnGetResetValue.Name = "btnGetResetValue"
        Me.btnGetResetValue.Size = New System.Drawing.Size(107, 27)
        Me.btnGetResetValue.TabIndex = 120
        Me.btnGetResetValue.Text = "Reset Value [209]"
        '
        'btnSetResetValue
        '
        Me.btnSetResetValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetResetValue.Location = New System.Drawing.Point(235, 349)
        Me.btnSetResetValue.Name = "btnSetResetValue"
        Me.btnSetResetValue.Size = New System.Drawing.Size(111, 27)
        Me.btnSetResetValue.TabIndex = 119
        Me.btnSetResetValue.Text = "Reset Value  [209]"
        '
        'txtSetIMode
        '
        Me.txtSetIMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetIMode.Location = New System.Drawing.Point(355, 269)
        Me.txtSetIMode.Name = "txtSetIMode"
        Me.txtSetIMode.Size = New System.Drawing.Size(80, 20)
        Me.txtSetIMode.TabIndex = 114
        Me.txtSetIMode.Text = "0"
        Me.txtSetIMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetIMode
        '
        Me.txtGetIMode.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetIMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetIMode.Location = New System.Drawing.Point(138, 272)
        Me.txtGetIMode.Name = "txtGetIMode"
        Me.txtGetIMode.ReadOnly = True
        Me.txtGetIMode.Size = New System.Drawing.Size(76, 20)
        Me.txtGetIMode.TabIndex = 113
        Me.txtGetIMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetIMode
        '
        Me.btnGetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetIMode.Location = New System.Drawing.Point(20, 267)
        Me.btnGetIMode.Name = "btnGetIMode"
        Me.btnGetIMode.Size = New System.Drawing.Size(110, 27)
        Me.btnGetIMode.TabIndex = 112
        Me.btnGetIMode.Text = "Current Mode [204]"
        '
        'btnSetIMode
        '
        Me.btnSetIMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetIMode.Location = New System.Drawing.Point(235, 262)
        Me.btnSetIMode.Name = "btnSetIMode"
        Me.btnSetIMode.Size = New System.Drawing.Size(114, 24)
        Me.btnSetIMode.TabIndex = 111
        Me.btnSetIMode.Text = "SetCurrent  Mode [204]"
        '
        'txtSetIScale
        '
        Me.txtSetIScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetIScale.Location = New System.Drawing.Point(355, 301)
        Me.txtSetIScale.Name = "txtSetIScale"
        Me.txtSetIScale.Size = New System.Drawing.Size(80, 20)
        Me.txtSetIScale.TabIndex = 110
        Me.txtSetIScale.Text = "4096"
        Me.txtSetIScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetIScale
        '
        Me.txtGetIScale.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetIScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetIScale.Location = New System.Drawing.Point(138, 304)
        Me.txtGetIScale.Name = "txtGetIScale"
        Me.txtGetIScale.ReadOnly = True
        Me.txtGetIScale.Size = New System.Drawing.Size(76, 20)
        Me.txtGetIScale.TabIndex = 109
        Me.txtGetIScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetIScale
        '
        Me.btnGetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetIScale.Location = New System.Drawing.Point(20, 299)
        Me.btnGetIScale.Name = "btnGetIScale"
        Me.btnGetIScale.Size = New System.Drawing.Size(110, 27)
        Me.btnGetIScale.TabIndex = 108
        Me.btnGetIScale.Text = "Current Scale [205]"
        '
        'btnSetIScale
        '
        Me.btnSetIScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetIScale.Location = New System.Drawing.Point(235, 294)
        Me.btnSetIScale.Name = "btnSetIScale"
        Me.btnSetIScale.Size = New System.Drawing.Size(114, 27)
        Me.btnSetIScale.TabIndex = 107
        Me.btnSetIScale.Text = "Set Current Scale [205]"
        '
        'txtSetVoltMode
        '
        Me.txtSetVoltMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltMode.Location = New System.Drawing.Point(355, 207)
        Me.txtSetVoltMode.Name = "txtSetVoltMode"
        Me.txtSetVoltMode.Size = New System.Drawing.Size(80, 20)
        Me.txtSetVoltMode.TabIndex = 106
        Me.txtSetVoltMode.Text = "2"
        Me.txtSetVoltMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltMode
        '
        Me.txtGetVoltMode.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetVoltMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltMode.Location = New System.Drawing.Point(138, 210)
        Me.txtGetVoltMode.Name = "txtGetVoltMode"
        Me.txtGetVoltMode.ReadOnly = True
        Me.txtGetVoltMode.Size = New System.Drawing.Size(76, 20)
        Me.txtGetVoltMode.TabIndex = 105
        Me.txtGetVoltMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltMode
        '
        Me.btnGetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltMode.Location = New System.Drawing.Point(20, 202)
        Me.btnGetVoltMode.Name = "btnGetVoltMode"
        Me.btnGetVoltMode.Size = New System.Drawing.Size(110, 27)
        Me.btnGetVoltMode.TabIndex = 104
        Me.btnGetVoltMode.Text = "Voltage Mode [200]"
        '
        'btnSetVoltMode
        '
        Me.btnSetVoltMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltMode.Location = New System.Drawing.Point(235, 197)
        Me.btnSetVoltMode.Name = "btnSetVoltMode"
        Me.btnSetVoltMode.Size = New System.Drawing.Size(114, 27)
        Me.btnSetVoltMode.TabIndex = 103
        Me.btnSetVoltMode.Text = "Set Volt Mode [200]"
        '
        'txtSetVoltScale
        '
        Me.txtSetVoltScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetVoltScale.Location = New System.Drawing.Point(355, 239)
        Me.txtSetVoltScale.Name = "txtSetVoltScale"
        Me.txtSetVoltScale.Size = New System.Drawing.Size(80, 20)
        Me.txtSetVoltScale.TabIndex = 102
        Me.txtSetVoltScale.Text = "4096"
        Me.txtSetVoltScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGetVoltScale
        '
        Me.txtGetVoltScale.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetVoltScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetVoltScale.Location = New System.Drawing.Point(138, 242)
        Me.txtGetVoltScale.Name = "txtGetVoltScale"
        Me.txtGetVoltScale.ReadOnly = True
        Me.txtGetVoltScale.Size = New System.Drawing.Size(76, 20)
        Me.txtGetVoltScale.TabIndex = 101
        Me.txtGetVoltScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnGetVoltScale
        '
        Me.btnGetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVoltScale.Location = New System.Drawing.Point(20, 234)
        Me.btnGetVoltScale.Name = "btnGetVoltScale"
        Me.btnGetVoltScale.Size = New System.Drawing.Size(110, 27)
        Me.btnGetVoltScale.TabIndex = 100
        Me.btnGetVoltScale.Text = "Voltage Scale [201]"
        '
        'btnSetVoltScale
        '
        Me.btnSetVoltScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetVoltScale.Location = New System.Drawing.Point(235, 229)
        Me.btnSetVoltScale.Name = "btnSetVoltScale"
        Me.btnSetVoltScale.Size = New System.Drawing.Size(114, 27)
        Me.btnSetVoltScale.TabIndex = 99
        Me.btnSetVoltScale.Text = "Set Volt Scale [201]"
        '
        'txtSetPosOffset
        '
        Me.txtSetPosOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSetPosOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetPosOffset.Location = New System.Drawing.Point(355, 83)
        Me.txtSetPosOffset.Name = "txtSetPosOffset"
        Me.txtSetPosOffset.Size = New System.Drawing.Size(80, 20)
        Me.txtSetPosOffset.TabIndex = 98
        Me.txtSetPosOffset.Text = "0"
        Me.txtSetPosOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSetPosOffset
        '
        Me.btnSetPosOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPosOffset.Location = New System.Drawing.Point(235, 79)
        Me.btnSetPosOffset.Name = "btnSetPosOffset"
        Me.btnSetPosOffset.Size = New System.Drawing.Size(114, 25)
        Me.btnSetPosOffset.TabIndex = 95
        Me.btnSetPosOffset.Text = "Set Position [100]"
        '
        'txtGetPositionCount
        '
        Me.txtGetPositionCount.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtGetPositionCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGetPositionCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGetPositionCount.Location = New System.Drawing.Point(138, 84)
        Me.txtGetPositionCount.Name = "txtGetPositionCount"
        Me.txtGetPositionCount.ReadOnly = True
        Me.txtGetPositionCount.Size = New System.Drawing.Size(76, 20)
        Me.txtGetPositionCount.TabIndex = 94
        Me.txtGetPositionCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.Size = New System.Drawing.Size(812, 558)
        Me.ShapeContainer2.TabIndex = 148
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 237
        Me.LineShape2.X2 = 426
        Me.LineShape2.Y1 = 50
        Me.LineShape2.Y2 = 50
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 22
        Me.LineShape1.X2 = 211
        Me.LineShape1.Y1 = 51
        Me.LineShape1.Y2 = 51
        '
        'tbParameterList
        '
        Me.tbParameterList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tbParameterList.Controls.Add(Me.btnDiarep)
        Me.tbParameterList.Controls.Add(Me.btnGetParams)
        Me.tbParameterList.Controls.Add(Me.btnsaveParams)
        Me.tbParameterList.Controls.Add(Me.btnRefreshList)
        Me.tbParameterList.Controls.Add(Me.DataGridView1)
        Me.tbParameterList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParameterList.Location = New System.Drawing.Point(4, 27)
        Me.tbParameterList.Name = "tbParameterList"
        Me.tbParameterList.Padding = New System.Windows.Forms.Padding(3)
        Me.tbParameterList.Size = New System.Drawing.Size(818, 564)
        Me.tbParameterList.TabIndex = 0
        Me.tbParameterList.Text = "Parameter List"
        '
        'btnDiarep
        '
        Me.btnDiarep.Font = New System.Drawing.Font("Franklin Gothic Book", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiarep.Location = New System.Drawing.Point(700, 182)
        Me.btnDiarep.Name = "btnDiarep"
        Me.btnDiarep.Size = New System.Drawing.Size(115, 31)
        Me.btnDiarep.TabIndex = 8
        Me.btnDiarep.Text = "Diagnostic Report"
        Me.btnDiarep.UseVisualStyleBackColor = True
        '
        'btnGetParams
        '
        Me.btnGetParams.Font = New System.Drawing.Font("Franklin Gothic Book", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetParams.Location = New System.Drawing.Point(700, 128)
        Me.btnGetParams.Name = "btnGetParams"
        Me.btnGetParams.Size = New System.Drawing.Size(115, 31)
        Me.btnGetParams.TabIndex = 7
        Me.btnGetParams.Text = "Load Parameters"
        Me.btnGetParams.UseVisualStyleBackColor = True
        '
        'btnsaveParams
        '
        Me.btnsaveParams.Font = New System.Drawing.Font("Franklin Gothic Book", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsaveParams.Location = New System.Drawing.Point(700, 73)
        Me.btnsaveParams.Name = "btnsaveParams"
        Me.btnsaveParams.Size = New System.Drawing.Size(115, 31)
        Me.btnsaveParams.TabIndex = 6
        Me.btnsaveParams.Text = "Save Parameters"
        Me.btnsaveParams.UseVisualStyleBackColor = True
        '
        'btnRefreshList
        '
        Me.btnRefreshList.Location = New System.Drawing.Point(700, 26)
        Me.btnRefreshList.Name = "btnRefreshList"
        Me.btnRefreshList.Size = New System.Drawing.Size(115, 31)
        Me.btnRefreshList.TabIndex = 5
        Me.btnRefreshList.Text = "Refresh List"
        Me.btnRefreshList.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(8, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(686, 550)
        Me.DataGridView1.TabIndex = 2
        '
        'tbFrequency
        '
        Me.tbFrequency.Controls.Add(Me.GroupBox1)
        Me.tbFrequency.Location = New System.Drawing.Point(4, 27)
        Me.tbFrequency.Name = "tbFrequency"
        Me.tbFrequency.Size = New System.Drawing.Size(818, 564)
        Me.tbFrequency.TabIndex = 4
        Me.tbFrequency.Text = "Frequency Calibration"
        Me.tbFrequency.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.pbJ11)
        Me.GroupBox1.Controls.Add(Me.pbUSB)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblTimeStd)
        Me.GroupBox1.Controls.Add(Me.txtTime)
        Me.GroupBox1.Controls.Add(Me.txtCount)
        Me.GroupBox1.Controls.Add(Me.txtFrequency)
        Me.GroupBox1.Controls.Add(Me.cbFTest)
        Me.GroupBox1.Location = New System.Drawing.Point(132, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(479, 499)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Time Standard Verification"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(36, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(233, 182)
        Me.Label8.TabIndex = 161
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'pbJ11
        '
        Me.pbJ11.Image = My.Resources.Resources.J1_1_FTest
        Me.pbJ11.Location = New System.Drawing.Point(275, 310)
        Me.pbJ11.Name = "pbJ11"
        Me.pbJ11.Size = New System.Drawing.Size(141, 103)
        Me.pbJ11.TabIndex = 160
        Me.pbJ11.TabStop = False
        '
        'pbUSB
        '
        Me.pbUSB.Image = My.Resources.Resources.USB_FTest
        Me.pbUSB.Location = New System.Drawing.Point(275, 219)
        Me.pbUSB.Name = "pbUSB"
        Me.pbUSB.Size = New System.Drawing.Size(141, 85)
        Me.pbUSB.TabIndex = 159
        Me.pbUSB.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(110, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 14)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Elapsed time in seconds:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(90, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 14)
        Me.Label6.TabIndex = 157
        Me.Label6.Text = "Number of packets received:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(37, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(293, 28)
        Me.Label5.TabIndex = 156
        Me.Label5.Text = "PC time reference must not be used for certified calibration." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For good accuracy run test for 10minutes or longer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(134, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 28)
        Me.Label3.TabIndex = 155
        Me.Label3.Text = "Estimated frequency in Hz " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "based on PC time reference" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblTimeStd
        '
        Me.lblTimeStd.AutoSize = True
        Me.lblTimeStd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeStd.Location = New System.Drawing.Point(37, 219)
        Me.lblTimeStd.Name = "lblTimeStd"
        Me.lblTimeStd.Size = New System.Drawing.Size(238, 42)
        Me.lblTimeStd.TabIndex = 154
        Me.lblTimeStd.Text = "The position update rate signal is now available " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on the EC-TD5325-9 interface box." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(242, 152)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(88, 25)
        Me.txtTime.TabIndex = 35
        Me.txtTime.Text = "0"
        Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(242, 128)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(88, 25)
        Me.txtCount.TabIndex = 34
        Me.txtCount.Text = "0"
        Me.txtCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFrequency
        '
        Me.txtFrequency.Location = New System.Drawing.Point(40, 63)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(88, 25)
        Me.txtFrequency.TabIndex = 33
        Me.txtFrequency.Text = "0"
        Me.txtFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbFTest
        '
        Me.cbFTest.AutoSize = True
        Me.cbFTest.Location = New System.Drawing.Point(39, 34)
        Me.cbFTest.Name = "cbFTest"
        Me.cbFTest.Size = New System.Drawing.Size(120, 22)
        Me.cbFTest.TabIndex = 32
        Me.cbFTest.Text = "Activate Test"
        Me.cbFTest.UseVisualStyleBackColor = True
        '
        'tmrGetPos
        '
        Me.tmrGetPos.Interval = 250
        '
        'tmrFTest
        '
        Me.tmrFTest.Interval = 500
        '
        'ZapView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 595)
        Me.Controls.Add(Me.tbMainCtrl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ZapView"
        Me.Text = "ZapView TM"
        Me.tbMainCtrl.ResumeLayout(False)
        Me.tbSysInfo.ResumeLayout(False)
        Me.tbSysInfo.PerformLayout()
        Me.tbuserContrrols.ResumeLayout(False)
        Me.tbuserContrrols.PerformLayout()
        Me.tbParameterList.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbFrequency.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbJ11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbUSB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbMainCtrl As System.Windows.Forms.TabControl
    Friend WithEvents tbParameterList As System.Windows.Forms.TabPage
    Friend WithEvents tbSysInfo As System.Windows.Forms.TabPage
    Friend WithEvents btnSetPosition As System.Windows.Forms.Button
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblModelInfo As System.Windows.Forms.Label
    Friend WithEvents lblModelDescription As System.Windows.Forms.Label
    Friend WithEvents tmrGetPos As System.Windows.Forms.Timer
    Friend WithEvents txtSetPosition As System.Windows.Forms.TextBox
    Friend WithEvents AGauge1 As MicGauges.AGauge
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents cbDirection As System.Windows.Forms.CheckBox
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents lblCounts1 As System.Windows.Forms.Label
    Friend WithEvents lblStatusDemo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSysStat As System.Windows.Forms.TextBox
    Friend WithEvents pbarLevel As System.Windows.Forms.ProgressBar
    Friend WithEvents tbuserContrrols As System.Windows.Forms.TabPage
    Friend WithEvents btnGetResolution As System.Windows.Forms.Button
    Friend WithEvents txtSetResolution As System.Windows.Forms.TextBox
    Friend WithEvents txtGetResolution As System.Windows.Forms.TextBox
    Friend WithEvents btnSetResolution As System.Windows.Forms.Button
    Friend WithEvents txtSetTurnCounter As System.Windows.Forms.TextBox
    Friend WithEvents txtGetTurnCounter As System.Windows.Forms.TextBox
    Friend WithEvents btnGetTurnCounter As System.Windows.Forms.Button
    Friend WithEvents btnSetTurnCounter As System.Windows.Forms.Button
    Friend WithEvents txtSetResetValue As System.Windows.Forms.TextBox
    Friend WithEvents txtGetResetValue As System.Windows.Forms.TextBox
    Friend WithEvents btnGetResetValue As System.Windows.Forms.Button
    Friend WithEvents btnSetResetValue As System.Windows.Forms.Button
    Friend WithEvents txtSetIMode As System.Windows.Forms.TextBox
    Friend WithEvents txtGetIMode As System.Windows.Forms.TextBox
    Friend WithEvents btnGetIMode As System.Windows.Forms.Button
    Friend WithEvents btnSetIMode As System.Windows.Forms.Button
    Friend WithEvents txtSetIScale As System.Windows.Forms.TextBox
    Friend WithEvents txtGetIScale As System.Windows.Forms.TextBox
    Friend WithEvents btnGetIScale As System.Windows.Forms.Button
    Friend WithEvents btnSetIScale As System.Windows.Forms.Button
    Friend WithEvents txtSetVoltMode As System.Windows.Forms.TextBox
    Friend WithEvents txtGetVoltMode As System.Windows.Forms.TextBox
    Friend WithEvents btnGetVoltMode As System.Windows.Forms.Button
    Friend WithEvents btnSetVoltMode As System.Windows.Forms.Button
    Friend WithEvents txtSetVoltScale As System.Windows.Forms.TextBox
    Friend WithEvents txtGetVoltScale As System.Windows.Forms.TextBox
    Friend WithEvents btnGetVoltScale As System.Windows.Forms.Button
    Friend WithEvents btnSetVoltScale As System.Windows.Forms.Button
    Friend WithEvents txtSetPosOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnSetPosOffset As System.Windows.Forms.Button
    Friend WithEvents txtGetPositionCount As System.Windows.Forms.TextBox
    Friend WithEvents btnGetErrors As System.Windows.Forms.Button
    Friend WithEvents lstErrors As System.Windows.Forms.ListView
    Friend WithEvents btnGetPosCount As System.Windows.Forms.Button
    Friend WithEvents lblErrorTbl As System.Windows.Forms.Label
    Friend WithEvents lblSetValues As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents btnClearErrCount As System.Windows.Forms.Button
    Friend WithEvents btnClearError As System.Windows.Forms.Button
    Friend WithEvents btnSetEEPROM As System.Windows.Forms.Button
    Friend WithEvents btnDiarep As System.Windows.Forms.Button
    Friend WithEvents btnGetParams As System.Windows.Forms.Button
    Friend WithEvents btnsaveParams As System.Windows.Forms.Button
    Friend WithEvents btnRefreshList As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSetEEPROM2 As System.Windows.Forms.Button
    Friend WithEvents tmrFTest As System.Windows.Forms.Timer
    Friend WithEvents tbFrequency As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pbJ11 As System.Windows.Forms.PictureBox
    Friend WithEvents pbUSB As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTimeStd As System.Windows.Forms.Label
    Friend WithEvents txtTime As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents cbFTest As System.Windows.Forms.CheckBox
End Class
