<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LightProgressBar
    Inherits System.Windows.Forms.UserControl

    <DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblValue = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LblValue
        '
        Me.LblValue.AutoSize = True
        Me.LblValue.BackColor = System.Drawing.Color.Gainsboro
        Me.LblValue.Location = New System.Drawing.Point(12, 5)
        Me.LblValue.Name = "LblValue"
        Me.LblValue.Size = New System.Drawing.Size(39, 13)
        Me.LblValue.TabIndex = 1
        Me.LblValue.Text = "Label1"
        Me.LblValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LightProgressBar
        '
        Me.Controls.Add(Me.LblValue)
        Me.Name = "LightProgressBar"
        Me.Size = New System.Drawing.Size(159, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblValue As System.Windows.Forms.Label

End Class
