<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LProgressBar1 = New LightProgressBar.LightProgressBar
        Me.btnSimulation = New System.Windows.Forms.Button
        Me.txtStepping = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnIcreaseByStep = New System.Windows.Forms.Button
        Me.BtnReset = New System.Windows.Forms.Button
        Me.BtnIncreaseByValue = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LProgressBar1
        '
        Me.LProgressBar1.BackColorCaption = System.Drawing.SystemColors.Control
        Me.LProgressBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LProgressBar1.CaptionMode = LightProgressBar.LightProgressBar.CaptionModeEnum.Percent
        Me.LProgressBar1.CaptionVisible = True
        Me.LProgressBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LProgressBar1.GradientColor1 = System.Drawing.Color.Chartreuse
        Me.LProgressBar1.GradientColor2 = System.Drawing.Color.Yellow
        Me.LProgressBar1.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.LProgressBar1.Location = New System.Drawing.Point(21, 34)
        Me.LProgressBar1.Maximum = 100
        Me.LProgressBar1.Minimum = 0
        Me.LProgressBar1.Name = "LProgressBar1"
        Me.LProgressBar1.Size = New System.Drawing.Size(159, 24)
        Me.LProgressBar1.Stepping = 20
        Me.LProgressBar1.StyleMode = LightProgressBar.LightProgressBar.StyleModeEnum.Gradient
        Me.LProgressBar1.TabIndex = 0
        Me.LProgressBar1.Value = 0
        '
        'btnSimulation
        '
        Me.btnSimulation.Location = New System.Drawing.Point(205, 152)
        Me.btnSimulation.Name = "btnSimulation"
        Me.btnSimulation.Size = New System.Drawing.Size(132, 23)
        Me.btnSimulation.TabIndex = 15
        Me.btnSimulation.Text = "Συνεχής αύξηση "
        Me.btnSimulation.UseVisualStyleBackColor = True
        '
        'txtStepping
        '
        Me.txtStepping.Location = New System.Drawing.Point(258, 108)
        Me.txtStepping.Name = "txtStepping"
        Me.txtStepping.Size = New System.Drawing.Size(62, 20)
        Me.txtStepping.TabIndex = 14
        Me.txtStepping.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(202, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Stepping :"
        '
        'btnIcreaseByStep
        '
        Me.btnIcreaseByStep.Location = New System.Drawing.Point(205, 79)
        Me.btnIcreaseByStep.Name = "btnIcreaseByStep"
        Me.btnIcreaseByStep.Size = New System.Drawing.Size(132, 23)
        Me.btnIcreaseByStep.TabIndex = 12
        Me.btnIcreaseByStep.Text = "Αύξησε κατά Stepping"
        Me.btnIcreaseByStep.UseVisualStyleBackColor = True
        '
        'BtnReset
        '
        Me.BtnReset.Location = New System.Drawing.Point(205, 217)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(132, 23)
        Me.BtnReset.TabIndex = 11
        Me.BtnReset.Text = "Reset"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'BtnIncreaseByValue
        '
        Me.BtnIncreaseByValue.Location = New System.Drawing.Point(205, 34)
        Me.BtnIncreaseByValue.Name = "BtnIncreaseByValue"
        Me.BtnIncreaseByValue.Size = New System.Drawing.Size(132, 23)
        Me.BtnIncreaseByValue.TabIndex = 10
        Me.BtnIncreaseByValue.Text = "Αύξησε κατά 10"
        Me.BtnIncreaseByValue.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 251)
        Me.Controls.Add(Me.btnSimulation)
        Me.Controls.Add(Me.txtStepping)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnIcreaseByStep)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.BtnIncreaseByValue)
        Me.Controls.Add(Me.LProgressBar1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LightProgressBar 1.0 Test"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LProgressBar1 As LightProgressBar.LightProgressBar
    Friend WithEvents btnSimulation As System.Windows.Forms.Button
    Friend WithEvents txtStepping As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnIcreaseByStep As System.Windows.Forms.Button
    Friend WithEvents BtnReset As System.Windows.Forms.Button
    Friend WithEvents BtnIncreaseByValue As System.Windows.Forms.Button

End Class
