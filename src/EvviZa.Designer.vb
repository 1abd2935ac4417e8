<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EvviZa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EvviZa))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.btnStartMonitor = New System.Windows.Forms.Button()
        Me.grpStatusFields = New System.Windows.Forms.GroupBox()
        Me.btnZero = New System.Windows.Forms.Button()
        Me.btnFileDelete = New System.Windows.Forms.Button()
        Me.btnGetFiles = New System.Windows.Forms.Button()
        Me.mnuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuFileItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDefaultPath = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCSVFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveChartAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupEncoder = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopyGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestRepeatabilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInstructions = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbWatch = New System.Windows.Forms.CheckBox()
        Me.lblMonitorStatus = New System.Windows.Forms.Label()
        Me.tbSimLevel = New System.Windows.Forms.TrackBar()
        Me.lblRunning = New System.Windows.Forms.Label()
        Me.LedMonitorON = New MicControls.LEDCtrl()
        Me.lblPosCntr = New System.Windows.Forms.Label()
        Me.lblSysStat = New System.Windows.Forms.Label()
        Me.lblCPUPerfBar = New System.Windows.Forms.Label()
        Me.lblCPUTime = New System.Windows.Forms.Label()
        Me.pbCPU = New System.Windows.Forms.ProgressBar()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lblParamValues = New System.Windows.Forms.Label()
        Me.lblParams = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LSMonitor = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lineDecor = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.lvFiles = New System.Windows.Forms.ListView()
        Me.btnRedraw = New System.Windows.Forms.Button()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.timerDisplay = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.mnuGraphRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsMnuCopyGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuGrabData = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeasurePositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VelocityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccelerationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearMeasurement = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FSW1 = New System.IO.FileSystemWatcher()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlResults = New System.Windows.Forms.Panel()
        Me.pnlAccel = New System.Windows.Forms.Panel()
        Me.lblAccelAvgVal = New System.Windows.Forms.Label()
        Me.lblAcAvg = New System.Windows.Forms.Label()
        Me.lblAccelMinVal = New System.Windows.Forms.Label()
        Me.lblAccelMin = New System.Windows.Forms.Label()
        Me.lblTitleAccel = New System.Windows.Forms.Label()
        Me.lblAccelMaxVal = New System.Windows.Forms.Label()
        Me.lblAccelMax = New System.Windows.Forms.Label()
        Me.txtTestDescription = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblVeloEndVal = New System.Windows.Forms.Label()
        Me.lblVeloEnd = New System.Windows.Forms.Label()
        Me.lblveloMinVal = New System.Windows.Forms.Label()
        Me.lblVeloMin = New System.Windows.Forms.Label()
        Me.lblVelocity = New System.Windows.Forms.Label()
        Me.lblVeloBeginVal = New System.Windows.Forms.Label()
        Me.lblVeloAvgVal = New System.Windows.Forms.Label()
        Me.lblVeloMaxVal = New System.Windows.Forms.Label()
        Me.lblVeloMax = New System.Windows.Forms.Label()
        Me.lblVeloAvg = New System.Windows.Forms.Label()
        Me.lblVeloBegin = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblPosEndVal = New System.Windows.Forms.Label()
        Me.lblPosEnd = New System.Windows.Forms.Label()
        Me.lblDeltaTimeVal = New System.Windows.Forms.Label()
        Me.lbldeltaTimePos = New System.Windows.Forms.Label()
        Me.lblPositionTitle = New System.Windows.Forms.Label()
        Me.lblPosCenterVal = New System.Windows.Forms.Label()
        Me.lblPosBeginVal = New System.Windows.Forms.Label()
        Me.lblDeltaPosVal = New System.Windows.Forms.Label()
        Me.lblDeltaPos = New System.Windows.Forms.Label()
        Me.lblPosBegin = New System.Windows.Forms.Label()
        Me.lblPosCenter = New System.Windows.Forms.Label()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.lblErrorString = New System.Windows.Forms.Label()
        Me.lblReceive = New System.Windows.Forms.Label()
        Me.lbltransmit = New System.Windows.Forms.Label()
        Me.grpStatusFields.SuspendLayout()
        Me.mnuStrip.SuspendLayout()
        CType(Me.tbSimLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuGraphRightClick.SuspendLayout()
        CType(Me.FSW1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlResults.SuspendLayout()
        Me.pnlAccel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStartMonitor
        '
        Me.btnStartMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStartMonitor.BackColor = System.Drawing.Color.LimeGreen
        Me.btnStartMonitor.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartMonitor.ForeColor = System.Drawing.Color.LavenderBlush
        Me.btnStartMonitor.Location = New System.Drawing.Point(23, 395)
        Me.btnStartMonitor.Name = "btnStartMonitor"
        Me.btnStartMonitor.Size = New System.Drawing.Size(146, 35)
        Me.btnStartMonitor.TabIndex = 0
        Me.btnStartMonitor.Text = "Start"
        Me.btnStartMonitor.UseVisualStyleBackColor = False
        '
        'grpStatusFields
        '
        Me.grpStatusFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpStatusFields.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.grpStatusFields.BackColor = System.Drawing.SystemColors.ControlLight
        Me.grpStatusFields.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grpStatusFields.Controls.Add(Me.btnZero)
        Me.grpStatusFields.Controls.Add(Me.btnFileDelete)
        Me.grpStatusFields.Controls.Add(Me.btnGetFiles)
        Me.grpStatusFields.Controls.Add(Me.mnuStrip)
        Me.grpStatusFields.Controls.Add(Me.cbWatch)
        Me.grpStatusFields.Controls.Add(Me.lblMonitorStatus)
        Me.grpStatusFields.Controls.Add(Me.tbSimLevel)
        Me.grpStatusFields.Controls.Add(Me.lblRunning)
        Me.grpStatusFields.Controls.Add(Me.LedMonitorON)
        Me.grpStatusFields.Controls.Add(Me.lblPosCntr)
        Me.grpStatusFields.Controls.Add(Me.lblSysStat)
        Me.grpStatusFields.Controls.Add(Me.lblCPUPerfBar)
        Me.grpStatusFields.Controls.Add(Me.lblCPUTime)
        Me.grpStatusFields.Controls.Add(Me.pbCPU)
        Me.grpStatusFields.Controls.Add(Me.lblDevice)
        Me.grpStatusFields.Controls.Add(Me.lblParamValues)
        Me.grpStatusFields.Controls.Add(Me.lblParams)
        Me.grpStatusFields.Controls.Add(Me.btnStartMonitor)
        Me.grpStatusFields.Controls.Add(Me.ShapeContainer1)
        Me.grpStatusFields.Controls.Add(Me.lvFiles)
        Me.grpStatusFields.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpStatusFields.Location = New System.Drawing.Point(0, -10)
        Me.grpStatusFields.Name = "grpStatusFields"
        Me.grpStatusFields.Size = New System.Drawing.Size(215, 577)
        Me.grpStatusFields.TabIndex = 5
        Me.grpStatusFields.TabStop = False
        '
        'btnZero
        '
        Me.btnZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnZero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZero.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZero.Location = New System.Drawing.Point(172, 398)
        Me.btnZero.Name = "btnZero"
        Me.btnZero.Size = New System.Drawing.Size(37, 30)
        Me.btnZero.TabIndex = 29
        Me.btnZero.Text = "[0]"
        Me.btnZero.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTip1.SetToolTip(Me.btnZero, "Set Position to 0.00mm")
        Me.btnZero.UseVisualStyleBackColor = True
        '
        'btnFileDelete
        '
        Me.btnFileDelete.FlatAppearance.BorderSize = 0
        Me.btnFileDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFileDelete.Image = Global.EvviZa.My.Resources.Resources.deleted_small
        Me.btnFileDelete.Location = New System.Drawing.Point(128, 212)
        Me.btnFileDelete.Name = "btnFileDelete"
        Me.btnFileDelete.Size = New System.Drawing.Size(40, 27)
        Me.btnFileDelete.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.btnFileDelete, "Remove all files from list. Will NOT delete files.")
        Me.btnFileDelete.UseVisualStyleBackColor = True
        '
        'btnGetFiles
        '
        Me.btnGetFiles.FlatAppearance.BorderSize = 0
        Me.btnGetFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetFiles.Image = CType(resources.GetObject("btnGetFiles.Image"), System.Drawing.Image)
        Me.btnGetFiles.Location = New System.Drawing.Point(169, 213)
        Me.btnGetFiles.Name = "btnGetFiles"
        Me.btnGetFiles.Size = New System.Drawing.Size(40, 25)
        Me.btnGetFiles.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.btnGetFiles, "Select Files for Analyzing")
        Me.btnGetFiles.UseVisualStyleBackColor = True
        '
        'mnuStrip
        '
        Me.mnuStrip.AutoSize = False
        Me.mnuStrip.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.mnuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuStrip.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileItems, Me.mnuSetupItems, Me.mnuViewItems, Me.mnuHelp})
        Me.mnuStrip.Location = New System.Drawing.Point(0, 9)
        Me.mnuStrip.Name = "mnuStrip"
        Me.mnuStrip.Size = New System.Drawing.Size(235, 25)
        Me.mnuStrip.TabIndex = 6
        Me.mnuStrip.Text = "MenuStrip1"
        '
        'mnuFileItems
        '
        Me.mnuFileItems.AutoSize = False
        Me.mnuFileItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportCSV, Me.toolStripSeparator, Me.mnuDefaultPath, Me.mnuSaveCSVFile, Me.mnuSaveChartAs, Me.toolStripSeparator1, Me.mnuPrint, Me.mnuPageSetup, Me.mnuPrintPreview, Me.toolStripSeparator2, Me.mnuExit})
        Me.mnuFileItems.Name = "mnuFileItems"
        Me.mnuFileItems.Size = New System.Drawing.Size(55, 21)
        Me.mnuFileItems.Text = "&File"
        '
        'mnuImportCSV
        '
        Me.mnuImportCSV.Image = CType(resources.GetObject("mnuImportCSV.Image"), System.Drawing.Image)
        Me.mnuImportCSV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuImportCSV.Name = "mnuImportCSV"
        Me.mnuImportCSV.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuImportCSV.Size = New System.Drawing.Size(254, 22)
        Me.mnuImportCSV.Text = "&Import *.CSV File"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(251, 6)
        '
        'mnuDefaultPath
        '
        Me.mnuDefaultPath.Name = "mnuDefaultPath"
        Me.mnuDefaultPath.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDefaultPath.Size = New System.Drawing.Size(254, 22)
        Me.mnuDefaultPath.Text = "&Default Path"
        '
        'mnuSaveCSVFile
        '
        Me.mnuSaveCSVFile.Image = CType(resources.GetObject("mnuSaveCSVFile.Image"), System.Drawing.Image)
        Me.mnuSaveCSVFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuSaveCSVFile.Name = "mnuSaveCSVFile"
        Me.mnuSaveCSVFile.Size = New System.Drawing.Size(254, 22)
        Me.mnuSaveCSVFile.Text = "&Save to *.CSV File"
        '
        'mnuSaveChartAs
        '
        Me.mnuSaveChartAs.Name = "mnuSaveChartAs"
        Me.mnuSaveChartAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSaveChartAs.Size = New System.Drawing.Size(254, 22)
        Me.mnuSaveChartAs.Text = "&Save Chart Image"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(251, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrint.Size = New System.Drawing.Size(254, 22)
        Me.mnuPrint.Text = "&Print"
        '
        'mnuPageSetup
        '
        Me.mnuPageSetup.Name = "mnuPageSetup"
        Me.mnuPageSetup.Size = New System.Drawing.Size(254, 22)
        Me.mnuPageSetup.Text = "Page&Setup"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
        Me.mnuPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(254, 22)
        Me.mnuPrintPreview.Text = "Print Pre&view"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(251, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(254, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'mnuSetupItems
        '
        Me.mnuSetupItems.AutoSize = False
        Me.mnuSetupItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuParameters, Me.mnuSetupEncoder, Me.mnuCopyGraph})
        Me.mnuSetupItems.Name = "mnuSetupItems"
        Me.mnuSetupItems.Size = New System.Drawing.Size(55, 21)
        Me.mnuSetupItems.Text = "&Setup"
        '
        'mnuParameters
        '
        Me.mnuParameters.Name = "mnuParameters"
        Me.mnuParameters.Size = New System.Drawing.Size(237, 22)
        Me.mnuParameters.Text = "&Parameters"
        '
        'mnuSetupEncoder
        '
        Me.mnuSetupEncoder.Name = "mnuSetupEncoder"
        Me.mnuSetupEncoder.Size = New System.Drawing.Size(237, 22)
        Me.mnuSetupEncoder.Text = "&Encoder"
        '
        'mnuCopyGraph
        '
        Me.mnuCopyGraph.Name = "mnuCopyGraph"
        Me.mnuCopyGraph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopyGraph.Size = New System.Drawing.Size(237, 22)
        Me.mnuCopyGraph.Text = "COPY Window"
        Me.mnuCopyGraph.Visible = False
        '
        'mnuViewItems
        '
        Me.mnuViewItems.AutoSize = False
        Me.mnuViewItems.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestRepeatabilityToolStripMenuItem})
        Me.mnuViewItems.Name = "mnuViewItems"
        Me.mnuViewItems.Size = New System.Drawing.Size(50, 21)
        Me.mnuViewItems.Text = "View"
        '
        'TestRepeatabilityToolStripMenuItem
        '
        Me.TestRepeatabilityToolStripMenuItem.Name = "TestRepeatabilityToolStripMenuItem"
        Me.TestRepeatabilityToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TestRepeatabilityToolStripMenuItem.Text = "Test Repeatability"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInstructions, Me.toolStripSeparator5, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(49, 21)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuInstructions
        '
        Me.mnuInstructions.Name = "mnuInstructions"
        Me.mnuInstructions.Size = New System.Drawing.Size(162, 22)
        Me.mnuInstructions.Text = "&Instructions"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(159, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(162, 22)
        Me.mnuAbout.Text = "&About..."
        '
        'cbWatch
        '
        Me.cbWatch.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbWatch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWatch.Location = New System.Drawing.Point(10, 213)
        Me.cbWatch.Name = "cbWatch"
        Me.cbWatch.Size = New System.Drawing.Size(101, 25)
        Me.cbWatch.TabIndex = 8
        Me.cbWatch.Text = "Watch Files:"
        Me.ToolTip1.SetToolTip(Me.cbWatch, "automatically displays the event data")
        Me.cbWatch.UseVisualStyleBackColor = False
        Me.cbWatch.Visible = False
        '
        'lblMonitorStatus
        '
        Me.lblMonitorStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMonitorStatus.AutoSize = True
        Me.lblMonitorStatus.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonitorStatus.Location = New System.Drawing.Point(45, 243)
        Me.lblMonitorStatus.Name = "lblMonitorStatus"
        Me.lblMonitorStatus.Size = New System.Drawing.Size(104, 18)
        Me.lblMonitorStatus.TabIndex = 25
        Me.lblMonitorStatus.Text = "Position [mm]"
        '
        'tbSimLevel
        '
        Me.tbSimLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbSimLevel.AutoSize = False
        Me.tbSimLevel.Location = New System.Drawing.Point(10, 539)
        Me.tbSimLevel.Maximum = 100000
        Me.tbSimLevel.Minimum = -10
        Me.tbSimLevel.Name = "tbSimLevel"
        Me.tbSimLevel.Size = New System.Drawing.Size(199, 25)
        Me.tbSimLevel.TabIndex = 24
        Me.tbSimLevel.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'lblRunning
        '
        Me.lblRunning.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRunning.AutoSize = True
        Me.lblRunning.Location = New System.Drawing.Point(90, 371)
        Me.lblRunning.Name = "lblRunning"
        Me.lblRunning.Size = New System.Drawing.Size(61, 13)
        Me.lblRunning.TabIndex = 21
        Me.lblRunning.Text = "Monitor ON"
        '
        'LedMonitorON
        '
        Me.LedMonitorON.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LedMonitorON.BackColor = System.Drawing.Color.Transparent
        Me.LedMonitorON.ColorSelection = MicControls.LEDCtrl.Colors.Green
        Me.LedMonitorON.Location = New System.Drawing.Point(52, 367)
        Me.LedMonitorON.MaximumSize = New System.Drawing.Size(20, 20)
        Me.LedMonitorON.MinimumSize = New System.Drawing.Size(20, 20)
        Me.LedMonitorON.Name = "LedMonitorON"
        Me.LedMonitorON.Size = New System.Drawing.Size(20, 20)
        Me.LedMonitorON.TabIndex = 20
        Me.LedMonitorON.Value = False
        '
        'lblPosCntr
        '
        Me.lblPosCntr.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPosCntr.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblPosCntr.Font = New System.Drawing.Font("Arial", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCntr.Location = New System.Drawing.Point(10, 270)
        Me.lblPosCntr.Name = "lblPosCntr"
        Me.lblPosCntr.Size = New System.Drawing.Size(182, 60)
        Me.lblPosCntr.TabIndex = 17
        Me.lblPosCntr.Text = "0.00"
        Me.lblPosCntr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSysStat
        '
        Me.lblSysStat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSysStat.AutoSize = True
        Me.lblSysStat.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSysStat.Location = New System.Drawing.Point(44, 452)
        Me.lblSysStat.Name = "lblSysStat"
        Me.lblSysStat.Size = New System.Drawing.Size(108, 18)
        Me.lblSysStat.TabIndex = 15
        Me.lblSysStat.Text = "System Status"
        '
        'lblCPUPerfBar
        '
        Me.lblCPUPerfBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCPUPerfBar.AutoSize = True
        Me.lblCPUPerfBar.Location = New System.Drawing.Point(14, 487)
        Me.lblCPUPerfBar.Name = "lblCPUPerfBar"
        Me.lblCPUPerfBar.Size = New System.Drawing.Size(76, 13)
        Me.lblCPUPerfBar.TabIndex = 13
        Me.lblCPUPerfBar.Text = "CPU - Loading"
        '
        'lblCPUTime
        '
        Me.lblCPUTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCPUTime.AutoSize = True
        Me.lblCPUTime.BackColor = System.Drawing.Color.Transparent
        Me.lblCPUTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCPUTime.Location = New System.Drawing.Point(94, 485)
        Me.lblCPUTime.Name = "lblCPUTime"
        Me.lblCPUTime.Size = New System.Drawing.Size(25, 16)
        Me.lblCPUTime.TabIndex = 12
        Me.lblCPUTime.Text = "1%"
        Me.lblCPUTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbCPU
        '
        Me.pbCPU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbCPU.Location = New System.Drawing.Point(16, 505)
        Me.pbCPU.MarqueeAnimationSpeed = 200
        Me.pbCPU.Name = "pbCPU"
        Me.pbCPU.Size = New System.Drawing.Size(174, 22)
        Me.pbCPU.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbCPU.TabIndex = 11
        Me.pbCPU.Value = 50
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevice.Location = New System.Drawing.Point(6, 45)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(66, 22)
        Me.lblDevice.TabIndex = 9
        Me.lblDevice.Text = "Device"
        '
        'lblParamValues
        '
        Me.lblParamValues.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParamValues.Location = New System.Drawing.Point(104, 73)
        Me.lblParamValues.Name = "lblParamValues"
        Me.lblParamValues.Size = New System.Drawing.Size(109, 132)
        Me.lblParamValues.TabIndex = 7
        '
        'lblParams
        '
        Me.lblParams.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParams.Location = New System.Drawing.Point(3, 73)
        Me.lblParams.Name = "lblParams"
        Me.lblParams.Size = New System.Drawing.Size(97, 132)
        Me.lblParams.TabIndex = 5
        Me.lblParams.Text = "Trigger: Log Time:"
        Me.lblParams.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LSMonitor, Me.lineDecor})
        Me.ShapeContainer1.Size = New System.Drawing.Size(209, 558)
        Me.ShapeContainer1.TabIndex = 14
        Me.ShapeContainer1.TabStop = False
        '
        'LSMonitor
        '
        Me.LSMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LSMonitor.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LSMonitor.BorderWidth = 2
        Me.LSMonitor.Name = "LSMonitor"
        Me.LSMonitor.X1 = 6
        Me.LSMonitor.X2 = 185
        Me.LSMonitor.Y1 = 235
        Me.LSMonitor.Y2 = 235
        '
        'lineDecor
        '
        Me.lineDecor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lineDecor.BorderColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lineDecor.BorderWidth = 2
        Me.lineDecor.Name = "lineDecor"
        Me.lineDecor.X1 = 9
        Me.lineDecor.X2 = 188
        Me.lineDecor.Y1 = 445
        Me.lineDecor.Y2 = 445
        '
        'lvFiles
        '
        Me.lvFiles.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lvFiles.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvFiles.FullRowSelect = True
        Me.lvFiles.GridLines = True
        Me.lvFiles.Location = New System.Drawing.Point(0, 239)
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.Size = New System.Drawing.Size(215, 328)
        Me.lvFiles.TabIndex = 26
        Me.lvFiles.UseCompatibleStateImageBehavior = False
        '
        'btnRedraw
        '
        Me.btnRedraw.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRedraw.Location = New System.Drawing.Point(221, 533)
        Me.btnRedraw.Name = "btnRedraw"
        Me.btnRedraw.Size = New System.Drawing.Size(75, 24)
        Me.btnRedraw.TabIndex = 30
        Me.btnRedraw.Text = "Redraw"
        Me.btnRedraw.UseVisualStyleBackColor = True
        '
        'lblFilePath
        '
        Me.lblFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilePath.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(215, 0)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(1179, 25)
        Me.lblFilePath.TabIndex = 6
        Me.lblFilePath.Text = "File: "
        Me.lblFilePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Chart1.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Unscaled
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.Chart1.BorderlineWidth = 2
        Me.Chart1.BorderSkin.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Unscaled
        ChartArea1.AxisX.Crossing = 0R
        ChartArea1.AxisX.Maximum = 1000R
        ChartArea1.AxisX.Minimum = 0R
        ChartArea1.AxisX2.Maximum = 100R
        ChartArea1.AxisX2.Minimum = 0R
        ChartArea1.AxisY.Crossing = -100R
        ChartArea1.AxisY.Interval = 20R
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Interval = 20R
        ChartArea1.AxisY.MajorGrid.Interval = 20R
        ChartArea1.AxisY.MajorTickMark.Interval = 10R
        ChartArea1.AxisY.Maximum = 90R
        ChartArea1.AxisY.Minimum = -10R
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 70.0!
        ChartArea1.Position.Width = 85.0!
        ChartArea1.Position.Y = 12.0!
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(239, 24)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(905, 540)
        Me.Chart1.TabIndex = 7
        Me.Chart1.Text = "Chart1"
        Title1.Name = "MainTitle"
        Title1.Position.Auto = False
        Title1.Position.Height = 2.68125!
        Title1.Position.Width = 94.0!
        Title1.Position.X = 3.0!
        Title1.Position.Y = 3.0!
        Title1.Text = "Tite"
        Me.Chart1.Titles.Add(Title1)
        '
        'timerDisplay
        '
        Me.timerDisplay.Interval = 1000
        '
        'mnuGraphRightClick
        '
        Me.mnuGraphRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMnuCopyGraph, Me.tsmnuZoom, Me.tsmnuGrabData, Me.MeasurePositionToolStripMenuItem, Me.mnuClearMeasurement})
        Me.mnuGraphRightClick.Name = "mnuCopyGraph"
        Me.mnuGraphRightClick.Size = New System.Drawing.Size(198, 114)
        '
        'tsMnuCopyGraph
        '
        Me.tsMnuCopyGraph.Name = "tsMnuCopyGraph"
        Me.tsMnuCopyGraph.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tsMnuCopyGraph.Size = New System.Drawing.Size(197, 22)
        Me.tsMnuCopyGraph.Text = "COPY"
        '
        'tsmnuZoom
        '
        Me.tsmnuZoom.CheckOnClick = True
        Me.tsmnuZoom.Name = "tsmnuZoom"
        Me.tsmnuZoom.ShowShortcutKeys = False
        Me.tsmnuZoom.Size = New System.Drawing.Size(197, 22)
        Me.tsmnuZoom.Text = "Zoom Graph"
        '
        'tsmnuGrabData
        '
        Me.tsmnuGrabData.Name = "tsmnuGrabData"
        Me.tsmnuGrabData.Size = New System.Drawing.Size(197, 22)
        Me.tsmnuGrabData.Text = "Copy Data to Clipboard"
        Me.tsmnuGrabData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MeasurePositionToolStripMenuItem
        '
        Me.MeasurePositionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PositionToolStripMenuItem, Me.VelocityToolStripMenuItem, Me.AccelerationToolStripMenuItem})
        Me.MeasurePositionToolStripMenuItem.Name = "MeasurePositionToolStripMenuItem"
        Me.MeasurePositionToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.MeasurePositionToolStripMenuItem.Text = "Measure Settings"
        '
        'PositionToolStripMenuItem
        '
        Me.PositionToolStripMenuItem.Name = "PositionToolStripMenuItem"
        Me.PositionToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.PositionToolStripMenuItem.Text = "Position"
        '
        'VelocityToolStripMenuItem
        '
        Me.VelocityToolStripMenuItem.Name = "VelocityToolStripMenuItem"
        Me.VelocityToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.VelocityToolStripMenuItem.Text = "Velocity"
        '
        'AccelerationToolStripMenuItem
        '
        Me.AccelerationToolStripMenuItem.Name = "AccelerationToolStripMenuItem"
        Me.AccelerationToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.AccelerationToolStripMenuItem.Text = "Acceleration"
        '
        'mnuClearMeasurement
        '
        Me.mnuClearMeasurement.Name = "mnuClearMeasurement"
        Me.mnuClearMeasurement.Size = New System.Drawing.Size(197, 22)
        Me.mnuClearMeasurement.Text = "Hide Measurement"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FSW1
        '
        Me.FSW1.EnableRaisingEvents = True
        Me.FSW1.Filter = "*.csv"
        Me.FSW1.IncludeSubdirectories = True
        Me.FSW1.Path = "C:\"
        Me.FSW1.SynchronizingObject = Me
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'pnlResults
        '
        Me.pnlResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlResults.Controls.Add(Me.pnlAccel)
        Me.pnlResults.Controls.Add(Me.txtTestDescription)
        Me.pnlResults.Controls.Add(Me.Panel2)
        Me.pnlResults.Controls.Add(Me.Panel1)
        Me.pnlResults.Font = New System.Drawing.Font("Digital-7", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlResults.Location = New System.Drawing.Point(1149, 24)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(245, 536)
        Me.pnlResults.TabIndex = 8
        '
        'pnlAccel
        '
        Me.pnlAccel.BackColor = System.Drawing.Color.White
        Me.pnlAccel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAccel.Controls.Add(Me.lblAccelAvgVal)
        Me.pnlAccel.Controls.Add(Me.lblAcAvg)
        Me.pnlAccel.Controls.Add(Me.lblAccelMinVal)
        Me.pnlAccel.Controls.Add(Me.lblAccelMin)
        Me.pnlAccel.Controls.Add(Me.lblTitleAccel)
        Me.pnlAccel.Controls.Add(Me.lblAccelMaxVal)
        Me.pnlAccel.Controls.Add(Me.lblAccelMax)
        Me.pnlAccel.Location = New System.Drawing.Point(3, 409)
        Me.pnlAccel.Name = "pnlAccel"
        Me.pnlAccel.Size = New System.Drawing.Size(234, 101)
        Me.pnlAccel.TabIndex = 10
        '
        'lblAccelAvgVal
        '
        Me.lblAccelAvgVal.BackColor = System.Drawing.Color.Transparent
        Me.lblAccelAvgVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccelAvgVal.Location = New System.Drawing.Point(115, 34)
        Me.lblAccelAvgVal.Name = "lblAccelAvgVal"
        Me.lblAccelAvgVal.Size = New System.Drawing.Size(101, 22)
        Me.lblAccelAvgVal.TabIndex = 12
        Me.lblAccelAvgVal.Text = "--.--"
        Me.lblAccelAvgVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAcAvg
        '
        Me.lblAcAvg.BackColor = System.Drawing.Color.Transparent
        Me.lblAcAvg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcAvg.Location = New System.Drawing.Point(12, 34)
        Me.lblAcAvg.Name = "lblAcAvg"
        Me.lblAcAvg.Size = New System.Drawing.Size(96, 20)
        Me.lblAcAvg.TabIndex = 11
        Me.lblAcAvg.Text = "avg [mm/s2]"
        Me.lblAcAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAccelMinVal
        '
        Me.lblAccelMinVal.BackColor = System.Drawing.Color.Transparent
        Me.lblAccelMinVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccelMinVal.Location = New System.Drawing.Point(115, 73)
        Me.lblAccelMinVal.Name = "lblAccelMinVal"
        Me.lblAccelMinVal.Size = New System.Drawing.Size(101, 22)
        Me.lblAccelMinVal.TabIndex = 10
        Me.lblAccelMinVal.Text = "--.--"
        Me.lblAccelMinVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAccelMin
        '
        Me.lblAccelMin.BackColor = System.Drawing.Color.Transparent
        Me.lblAccelMin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccelMin.Location = New System.Drawing.Point(12, 73)
        Me.lblAccelMin.Name = "lblAccelMin"
        Me.lblAccelMin.Size = New System.Drawing.Size(96, 20)
        Me.lblAccelMin.TabIndex = 9
        Me.lblAccelMin.Text = "min [mm/s2]"
        Me.lblAccelMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitleAccel
        '
        Me.lblTitleAccel.BackColor = System.Drawing.Color.Transparent
        Me.lblTitleAccel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleAccel.Location = New System.Drawing.Point(6, 5)
        Me.lblTitleAccel.Name = "lblTitleAccel"
        Me.lblTitleAccel.Size = New System.Drawing.Size(222, 23)
        Me.lblTitleAccel.TabIndex = 7
        Me.lblTitleAccel.Text = "Acceleration [mm/s2]"
        Me.lblTitleAccel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAccelMaxVal
        '
        Me.lblAccelMaxVal.BackColor = System.Drawing.Color.Transparent
        Me.lblAccelMaxVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccelMaxVal.Location = New System.Drawing.Point(115, 54)
        Me.lblAccelMaxVal.Name = "lblAccelMaxVal"
        Me.lblAccelMaxVal.Size = New System.Drawing.Size(101, 22)
        Me.lblAccelMaxVal.TabIndex = 6
        Me.lblAccelMaxVal.Text = "--.--"
        Me.lblAccelMaxVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAccelMax
        '
        Me.lblAccelMax.BackColor = System.Drawing.Color.Transparent
        Me.lblAccelMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccelMax.Location = New System.Drawing.Point(12, 54)
        Me.lblAccelMax.Name = "lblAccelMax"
        Me.lblAccelMax.Size = New System.Drawing.Size(96, 20)
        Me.lblAccelMax.TabIndex = 3
        Me.lblAccelMax.Text = "max [mm/s2]"
        Me.lblAccelMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTestDescription
        '
        Me.txtTestDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestDescription.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.txtTestDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTestDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestDescription.Location = New System.Drawing.Point(0, 3)
        Me.txtTestDescription.MinimumSize = New System.Drawing.Size(240, 30)
        Me.txtTestDescription.Multiline = True
        Me.txtTestDescription.Name = "txtTestDescription"
        Me.txtTestDescription.Size = New System.Drawing.Size(242, 119)
        Me.txtTestDescription.TabIndex = 10
        Me.txtTestDescription.Text = "Comment:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblVeloEndVal)
        Me.Panel2.Controls.Add(Me.lblVeloEnd)
        Me.Panel2.Controls.Add(Me.lblveloMinVal)
        Me.Panel2.Controls.Add(Me.lblVeloMin)
        Me.Panel2.Controls.Add(Me.lblVelocity)
        Me.Panel2.Controls.Add(Me.lblVeloBeginVal)
        Me.Panel2.Controls.Add(Me.lblVeloAvgVal)
        Me.Panel2.Controls.Add(Me.lblVeloMaxVal)
        Me.Panel2.Controls.Add(Me.lblVeloMax)
        Me.Panel2.Controls.Add(Me.lblVeloAvg)
        Me.Panel2.Controls.Add(Me.lblVeloBegin)
        Me.Panel2.Location = New System.Drawing.Point(3, 267)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(234, 143)
        Me.Panel2.TabIndex = 9
        '
        'lblVeloEndVal
        '
        Me.lblVeloEndVal.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloEndVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloEndVal.Location = New System.Drawing.Point(117, 75)
        Me.lblVeloEndVal.Name = "lblVeloEndVal"
        Me.lblVeloEndVal.Size = New System.Drawing.Size(101, 22)
        Me.lblVeloEndVal.TabIndex = 12
        Me.lblVeloEndVal.Text = "--.--"
        Me.lblVeloEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloEnd
        '
        Me.lblVeloEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloEnd.Location = New System.Drawing.Point(10, 75)
        Me.lblVeloEnd.Name = "lblVeloEnd"
        Me.lblVeloEnd.Size = New System.Drawing.Size(96, 20)
        Me.lblVeloEnd.TabIndex = 11
        Me.lblVeloEnd.Text = "end  [mm/s]"
        Me.lblVeloEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblveloMinVal
        '
        Me.lblveloMinVal.BackColor = System.Drawing.Color.Transparent
        Me.lblveloMinVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblveloMinVal.Location = New System.Drawing.Point(117, 118)
        Me.lblveloMinVal.Name = "lblveloMinVal"
        Me.lblveloMinVal.Size = New System.Drawing.Size(101, 22)
        Me.lblveloMinVal.TabIndex = 10
        Me.lblveloMinVal.Text = "--.--"
        Me.lblveloMinVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloMin
        '
        Me.lblVeloMin.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloMin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloMin.Location = New System.Drawing.Point(10, 118)
        Me.lblVeloMin.Name = "lblVeloMin"
        Me.lblVeloMin.Size = New System.Drawing.Size(96, 20)
        Me.lblVeloMin.TabIndex = 9
        Me.lblVeloMin.Text = "min [mm/s]"
        Me.lblVeloMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVelocity
        '
        Me.lblVelocity.BackColor = System.Drawing.Color.Transparent
        Me.lblVelocity.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocity.Location = New System.Drawing.Point(6, 5)
        Me.lblVelocity.Name = "lblVelocity"
        Me.lblVelocity.Size = New System.Drawing.Size(222, 23)
        Me.lblVelocity.TabIndex = 7
        Me.lblVelocity.Text = "Velocity [mm/s]"
        Me.lblVelocity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVeloBeginVal
        '
        Me.lblVeloBeginVal.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloBeginVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloBeginVal.Location = New System.Drawing.Point(116, 55)
        Me.lblVeloBeginVal.Name = "lblVeloBeginVal"
        Me.lblVeloBeginVal.Size = New System.Drawing.Size(101, 22)
        Me.lblVeloBeginVal.TabIndex = 5
        Me.lblVeloBeginVal.Text = "--.--"
        Me.lblVeloBeginVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloAvgVal
        '
        Me.lblVeloAvgVal.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloAvgVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloAvgVal.Location = New System.Drawing.Point(116, 32)
        Me.lblVeloAvgVal.Name = "lblVeloAvgVal"
        Me.lblVeloAvgVal.Size = New System.Drawing.Size(101, 22)
        Me.lblVeloAvgVal.TabIndex = 4
        Me.lblVeloAvgVal.Text = "--.--"
        Me.lblVeloAvgVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloMaxVal
        '
        Me.lblVeloMaxVal.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloMaxVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloMaxVal.Location = New System.Drawing.Point(117, 95)
        Me.lblVeloMaxVal.Name = "lblVeloMaxVal"
        Me.lblVeloMaxVal.Size = New System.Drawing.Size(101, 22)
        Me.lblVeloMaxVal.TabIndex = 6
        Me.lblVeloMaxVal.Text = "--.--"
        Me.lblVeloMaxVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloMax
        '
        Me.lblVeloMax.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloMax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloMax.Location = New System.Drawing.Point(10, 95)
        Me.lblVeloMax.Name = "lblVeloMax"
        Me.lblVeloMax.Size = New System.Drawing.Size(96, 20)
        Me.lblVeloMax.TabIndex = 3
        Me.lblVeloMax.Text = "max [mm/s]"
        Me.lblVeloMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloAvg
        '
        Me.lblVeloAvg.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloAvg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloAvg.Location = New System.Drawing.Point(9, 34)
        Me.lblVeloAvg.Name = "lblVeloAvg"
        Me.lblVeloAvg.Size = New System.Drawing.Size(96, 20)
        Me.lblVeloAvg.TabIndex = 1
        Me.lblVeloAvg.Text = "avg [mm/s]"
        Me.lblVeloAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVeloBegin
        '
        Me.lblVeloBegin.BackColor = System.Drawing.Color.Transparent
        Me.lblVeloBegin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVeloBegin.Location = New System.Drawing.Point(9, 55)
        Me.lblVeloBegin.Name = "lblVeloBegin"
        Me.lblVeloBegin.Size = New System.Drawing.Size(96, 20)
        Me.lblVeloBegin.TabIndex = 2
        Me.lblVeloBegin.Text = "begin [mm/s]"
        Me.lblVeloBegin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblPosEndVal)
        Me.Panel1.Controls.Add(Me.lblPosEnd)
        Me.Panel1.Controls.Add(Me.lblDeltaTimeVal)
        Me.Panel1.Controls.Add(Me.lbldeltaTimePos)
        Me.Panel1.Controls.Add(Me.lblPositionTitle)
        Me.Panel1.Controls.Add(Me.lblPosCenterVal)
        Me.Panel1.Controls.Add(Me.lblPosBeginVal)
        Me.Panel1.Controls.Add(Me.lblDeltaPosVal)
        Me.Panel1.Controls.Add(Me.lblDeltaPos)
        Me.Panel1.Controls.Add(Me.lblPosBegin)
        Me.Panel1.Controls.Add(Me.lblPosCenter)
        Me.Panel1.Location = New System.Drawing.Point(3, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 140)
        Me.Panel1.TabIndex = 8
        '
        'lblPosEndVal
        '
        Me.lblPosEndVal.BackColor = System.Drawing.Color.Transparent
        Me.lblPosEndVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosEndVal.Location = New System.Drawing.Point(97, 75)
        Me.lblPosEndVal.Name = "lblPosEndVal"
        Me.lblPosEndVal.Size = New System.Drawing.Size(117, 22)
        Me.lblPosEndVal.TabIndex = 12
        Me.lblPosEndVal.Text = "--.--"
        Me.lblPosEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosEnd
        '
        Me.lblPosEnd.BackColor = System.Drawing.Color.Transparent
        Me.lblPosEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosEnd.Location = New System.Drawing.Point(7, 75)
        Me.lblPosEnd.Name = "lblPosEnd"
        Me.lblPosEnd.Size = New System.Drawing.Size(84, 20)
        Me.lblPosEnd.TabIndex = 11
        Me.lblPosEnd.Text = "end [mm]"
        Me.lblPosEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeltaTimeVal
        '
        Me.lblDeltaTimeVal.BackColor = System.Drawing.Color.Transparent
        Me.lblDeltaTimeVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaTimeVal.Location = New System.Drawing.Point(98, 114)
        Me.lblDeltaTimeVal.Name = "lblDeltaTimeVal"
        Me.lblDeltaTimeVal.Size = New System.Drawing.Size(117, 22)
        Me.lblDeltaTimeVal.TabIndex = 10
        Me.lblDeltaTimeVal.Text = "--.--"
        Me.lblDeltaTimeVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldeltaTimePos
        '
        Me.lbldeltaTimePos.BackColor = System.Drawing.Color.Transparent
        Me.lbldeltaTimePos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldeltaTimePos.Location = New System.Drawing.Point(8, 114)
        Me.lbldeltaTimePos.Name = "lbldeltaTimePos"
        Me.lbldeltaTimePos.Size = New System.Drawing.Size(84, 20)
        Me.lbldeltaTimePos.TabIndex = 9
        Me.lbldeltaTimePos.Text = "dt [s]"
        Me.lbldeltaTimePos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPositionTitle
        '
        Me.lblPositionTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblPositionTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPositionTitle.Location = New System.Drawing.Point(3, 1)
        Me.lblPositionTitle.Name = "lblPositionTitle"
        Me.lblPositionTitle.Size = New System.Drawing.Size(222, 23)
        Me.lblPositionTitle.TabIndex = 7
        Me.lblPositionTitle.Text = "Position [mm]"
        Me.lblPositionTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPosCenterVal
        '
        Me.lblPosCenterVal.BackColor = System.Drawing.Color.Transparent
        Me.lblPosCenterVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCenterVal.Location = New System.Drawing.Point(97, 54)
        Me.lblPosCenterVal.Name = "lblPosCenterVal"
        Me.lblPosCenterVal.Size = New System.Drawing.Size(117, 22)
        Me.lblPosCenterVal.TabIndex = 5
        Me.lblPosCenterVal.Text = "--.--"
        Me.lblPosCenterVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosBeginVal
        '
        Me.lblPosBeginVal.BackColor = System.Drawing.Color.Transparent
        Me.lblPosBeginVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosBeginVal.Location = New System.Drawing.Point(97, 31)
        Me.lblPosBeginVal.Name = "lblPosBeginVal"
        Me.lblPosBeginVal.Size = New System.Drawing.Size(117, 22)
        Me.lblPosBeginVal.TabIndex = 4
        Me.lblPosBeginVal.Text = "--.--"
        Me.lblPosBeginVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeltaPosVal
        '
        Me.lblDeltaPosVal.BackColor = System.Drawing.Color.Transparent
        Me.lblDeltaPosVal.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaPosVal.Location = New System.Drawing.Point(98, 94)
        Me.lblDeltaPosVal.Name = "lblDeltaPosVal"
        Me.lblDeltaPosVal.Size = New System.Drawing.Size(117, 22)
        Me.lblDeltaPosVal.TabIndex = 6
        Me.lblDeltaPosVal.Text = "--.--"
        Me.lblDeltaPosVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeltaPos
        '
        Me.lblDeltaPos.BackColor = System.Drawing.Color.Transparent
        Me.lblDeltaPos.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeltaPos.Location = New System.Drawing.Point(8, 94)
        Me.lblDeltaPos.Name = "lblDeltaPos"
        Me.lblDeltaPos.Size = New System.Drawing.Size(84, 20)
        Me.lblDeltaPos.TabIndex = 3
        Me.lblDeltaPos.Text = "dL [mm]"
        Me.lblDeltaPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosBegin
        '
        Me.lblPosBegin.BackColor = System.Drawing.Color.Transparent
        Me.lblPosBegin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosBegin.Location = New System.Drawing.Point(7, 33)
        Me.lblPosBegin.Name = "lblPosBegin"
        Me.lblPosBegin.Size = New System.Drawing.Size(84, 20)
        Me.lblPosBegin.TabIndex = 1
        Me.lblPosBegin.Text = "start [mm]"
        Me.lblPosBegin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosCenter
        '
        Me.lblPosCenter.BackColor = System.Drawing.Color.Transparent
        Me.lblPosCenter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosCenter.Location = New System.Drawing.Point(7, 54)
        Me.lblPosCenter.Name = "lblPosCenter"
        Me.lblPosCenter.Size = New System.Drawing.Size(84, 20)
        Me.lblPosCenter.TabIndex = 2
        Me.lblPosCenter.Text = "center [mm]"
        Me.lblPosCenter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'lblErrorString
        '
        Me.lblErrorString.AutoSize = True
        Me.lblErrorString.Location = New System.Drawing.Point(319, 513)
        Me.lblErrorString.Name = "lblErrorString"
        Me.lblErrorString.Size = New System.Drawing.Size(37, 13)
        Me.lblErrorString.TabIndex = 31
        Me.lblErrorString.Text = "Result"
        '
        'lblReceive
        '
        Me.lblReceive.AutoSize = True
        Me.lblReceive.Location = New System.Drawing.Point(319, 541)
        Me.lblReceive.Name = "lblReceive"
        Me.lblReceive.Size = New System.Drawing.Size(53, 13)
        Me.lblReceive.TabIndex = 32
        Me.lblReceive.Text = "Receive: "
        '
        'lbltransmit
        '
        Me.lbltransmit.AutoSize = True
        Me.lbltransmit.Location = New System.Drawing.Point(319, 527)
        Me.lbltransmit.Name = "lbltransmit"
        Me.lbltransmit.Size = New System.Drawing.Size(47, 13)
        Me.lbltransmit.TabIndex = 33
        Me.lbltransmit.Text = "Transmit"
        '
        'EvviZa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1392, 566)
        Me.Controls.Add(Me.lbltransmit)
        Me.Controls.Add(Me.lblReceive)
        Me.Controls.Add(Me.lblFilePath)
        Me.Controls.Add(Me.lblErrorString)
        Me.Controls.Add(Me.btnRedraw)
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.grpStatusFields)
        Me.Controls.Add(Me.Chart1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuStrip
        Me.MaximumSize = New System.Drawing.Size(1800, 680)
        Me.MinimumSize = New System.Drawing.Size(1100, 600)
        Me.Name = "EvviZa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Positioning Gold Standard Software     SYRAVEX (c)  VER. 1.32"
        Me.grpStatusFields.ResumeLayout(False)
        Me.grpStatusFields.PerformLayout()
        Me.mnuStrip.ResumeLayout(False)
        Me.mnuStrip.PerformLayout()
        CType(Me.tbSimLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuGraphRightClick.ResumeLayout(False)
        CType(Me.FSW1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlResults.ResumeLayout(False)
        Me.pnlResults.PerformLayout()
        Me.pnlAccel.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
