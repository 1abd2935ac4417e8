<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDevice))
        Me.lblNoDevice = New System.Windows.Forms.Label()
        Me.rbMR320 = New System.Windows.Forms.RadioButton()
        Me.rbMR330 = New System.Windows.Forms.RadioButton()
        Me.rbAnalyze = New System.Windows.Forms.RadioButton()
        Me.rbSimulate = New System.Windows.Forms.RadioButton()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.SuspendLayout()
        '
        'lblNoDevice
        '
        Me.lblNoDevice.AutoSize = True
        Me.lblNoDevice.Location = New System.Drawing.Point(60, 42)
        Me.lblNoDevice.Name = "lblNoDevice"
        Me.lblNoDevice.Size = New System.Drawing.Size(248, 13)
        Me.lblNoDevice.TabIndex = 0
        Me.lblNoDevice.Text = "No Device detected, Please select operating mode"
        '
        'rbMR320
        '
        Me.rbMR320.AutoSize = True
        Me.rbMR320.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMR320.ForeColor = System.Drawing.SystemColors.Desktop
        Me.rbMR320.Location = New System.Drawing.Point(66, 81)
        Me.rbMR320.Name = "rbMR320"
        Me.rbMR320.Size = New System.Drawing.Size(203, 20)
        Me.rbMR320.TabIndex = 1
        Me.rbMR320.TabStop = True
        Me.rbMR320.Text = "MR320 Incremental Encoder"
        Me.rbMR320.UseVisualStyleBackColor = True
        '
        'rbMR330
        '
        Me.rbMR330.AutoSize = True
        Me.rbMR330.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMR330.ForeColor = System.Drawing.SystemColors.Desktop
        Me.rbMR330.Location = New System.Drawing.Point(66, 112)
        Me.rbMR330.Name = "rbMR330"
        Me.rbMR330.Size = New System.Drawing.Size(174, 20)
        Me.rbMR330.TabIndex = 2
        Me.rbMR330.TabStop = True
        Me.rbMR330.Text = "MR330 Absolute Sensor"
        Me.rbMR330.UseVisualStyleBackColor = True
        '
        'rbAnalyze
        '
        Me.rbAnalyze.AutoSize = True
        Me.rbAnalyze.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAnalyze.ForeColor = System.Drawing.SystemColors.Desktop
        Me.rbAnalyze.Location = New System.Drawing.Point(66, 143)
        Me.rbAnalyze.Name = "rbAnalyze"
        Me.rbAnalyze.Size = New System.Drawing.Size(213, 20)
        Me.rbAnalyze.TabIndex = 3
        Me.rbAnalyze.TabStop = True
        Me.rbAnalyze.Text = "No Device, Analyze Data only"
        Me.rbAnalyze.UseVisualStyleBackColor = True
        '
        'rbSimulate
        '
        Me.rbSimulate.AutoSize = True
        Me.rbSimulate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSimulate.ForeColor = System.Drawing.SystemColors.Desktop
        Me.rbSimulate.Location = New System.Drawing.Point(66, 172)
        Me.rbSimulate.Name = "rbSimulate"
        Me.rbSimulate.Size = New System.Drawing.Size(259, 20)
        Me.rbSimulate.TabIndex = 4
        Me.rbSimulate.TabStop = True
        Me.rbSimulate.Text = "No Device, Simulate External Device"
        Me.rbSimulate.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(223, 232)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "Accept"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(223, 261)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Abort"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(374, 296)
        Me.ShapeContainer1.TabIndex = 7
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.LineShape1.BorderWidth = 3
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 49
        Me.LineShape1.X2 = 48
        Me.LineShape1.Y1 = 86
        Me.LineShape1.Y2 = 184
        '
        'frmDevice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.rbSimulate)
        Me.Controls.Add(Me.rbAnalyze)
        Me.Controls.Add(Me.rbMR330)
        Me.Controls.Add(Me.rbMR320)
        Me.Controls.Add(Me.lblNoDevice)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(380, 320)
        Me.MinimumSize = New System.Drawing.Size(380, 320)
        Me.Name = "frmDevice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Devices "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNoDevice As System.Windows.Forms.Label
    Friend WithEvents rbMR320 As System.Windows.Forms.RadioButton
    Friend WithEvents rbMR330 As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnalyze As System.Windows.Forms.RadioButton
    Friend WithEvents rbSimulate As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
End Class
