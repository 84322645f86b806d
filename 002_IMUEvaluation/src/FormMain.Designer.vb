<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.PlotUC1 = New IMU_Evaluation.PlotUC
        Me.ButtonModelView = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'PlotUC1
        '
        Me.PlotUC1.Location = New System.Drawing.Point(8, 8)
        Me.PlotUC1.Name = "PlotUC1"
        Me.PlotUC1.Size = New System.Drawing.Size(578, 287)
        Me.PlotUC1.TabIndex = 0
        '
        'ButtonModelView
        '
        Me.ButtonModelView.Location = New System.Drawing.Point(8, 303)
        Me.ButtonModelView.Name = "ButtonModelView"
        Me.ButtonModelView.Size = New System.Drawing.Size(100, 23)
        Me.ButtonModelView.TabIndex = 1
        Me.ButtonModelView.Text = "Model View"
        Me.ButtonModelView.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 334)
        Me.Controls.Add(Me.ButtonModelView)
        Me.Controls.Add(Me.PlotUC1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.Text = "IMU Evaluation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PlotUC1 As IMU_Evaluation.PlotUC
    Friend WithEvents ButtonModelView As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
