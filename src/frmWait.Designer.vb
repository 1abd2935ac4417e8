<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWait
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWait))
        Me.pbWait = New System.Windows.Forms.ProgressBar()
        Me.lblDatapoints = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pbWait
        '
        Me.pbWait.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbWait.Location = New System.Drawing.Point(13, 28)
        Me.pbWait.Margin = New System.Windows.Forms.Padding(4)
        Me.pbWait.Name = "pbWait"
        Me.pbWait.Size = New System.Drawing.Size(397, 21)
        Me.pbWait.Step = 1
        Me.pbWait.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbWait.TabIndex = 0
        '
        'lblDatapoints
        '
        Me.lblDatapoints.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatapoints.Location = New System.Drawing.Point(13, 3)
        Me.lblDatapoints.Name = "lblDatapoints"
        Me.lblDatapoints.Size = New System.Drawing.Size(397, 21)
        Me.lblDatapoints.TabIndex = 1
        Me.lblDatapoints.Text = "Label1"
        Me.lblDatapoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmWait
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(427, 63)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDatapoints)
        Me.Controls.Add(Me.pbWait)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmWait"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Wait Processing Data"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pbWait As System.Windows.Forms.ProgressBar
    Public WithEvents lblDatapoints As System.Windows.Forms.Label
End Class
