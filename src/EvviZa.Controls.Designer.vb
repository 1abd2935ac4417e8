Partial Class EvviZa
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnStartMonitor As System.Windows.Forms.Button
    Friend WithEvents grpStatusFields As System.Windows.Forms.GroupBox
    Friend WithEvents lblParams As System.Windows.Forms.Label
    Friend WithEvents mnuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFileItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaveCSVFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveChartAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInstructions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupEncoder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblParamValues As System.Windows.Forms.Label
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog

    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents mnuPageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents timerDisplay As System.Windows.Forms.Timer
    Friend WithEvents pbCPU As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCPUTime As System.Windows.Forms.Label
    Friend WithEvents lblCPUPerfBar As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents lineDecor As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents lblSysStat As System.Windows.Forms.Label
    Friend WithEvents lblPosCntr As System.Windows.Forms.Label
    Friend WithEvents lblRunning As System.Windows.Forms.Label
    Friend WithEvents LedMonitorON As MicControls.LEDCtrl
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuDefaultPath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbSimLevel As System.Windows.Forms.TrackBar
    Friend WithEvents lblMonitorStatus As System.Windows.Forms.Label
    Friend WithEvents LSMonitor As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents mnuGraphRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsMnuCopyGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsmnuGrabData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyGraph As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbWatch As System.Windows.Forms.CheckBox
    Friend WithEvents FSW1 As System.IO.FileSystemWatcher
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents btnGetFiles As System.Windows.Forms.Button
    Friend WithEvents btnFileDelete As System.Windows.Forms.Button

End Class
