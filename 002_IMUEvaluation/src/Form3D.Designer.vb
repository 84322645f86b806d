<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3D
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3D))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblYawValue = New System.Windows.Forms.Label
        Me.lblPitchValue = New System.Windows.Forms.Label
        Me.lblRollValue = New System.Windows.Forms.Label
        Me.LblYaw = New System.Windows.Forms.Label
        Me.LblPitch = New System.Windows.Forms.Label
        Me.LblRoll = New System.Windows.Forms.Label
        Me.ButtonTareReset = New System.Windows.Forms.Button
        Me.ButtonDutReset = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblYawValue)
        Me.Panel1.Controls.Add(Me.lblPitchValue)
        Me.Panel1.Controls.Add(Me.lblRollValue)
        Me.Panel1.Controls.Add(Me.LblYaw)
        Me.Panel1.Controls.Add(Me.LblPitch)
        Me.Panel1.Controls.Add(Me.LblRoll)
        Me.Panel1.Controls.Add(Me.ButtonTareReset)
        Me.Panel1.Controls.Add(Me.ButtonDutReset)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(582, 485)
        Me.Panel1.TabIndex = 0
        '
        'lblYawValue
        '
        Me.lblYawValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblYawValue.Location = New System.Drawing.Point(42, 40)
        Me.lblYawValue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblYawValue.Name = "lblYawValue"
        Me.lblYawValue.Size = New System.Drawing.Size(40, 16)
        Me.lblYawValue.TabIndex = 7
        Me.lblYawValue.Text = "000.0"
        Me.lblYawValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPitchValue
        '
        Me.lblPitchValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPitchValue.Location = New System.Drawing.Point(42, 24)
        Me.lblPitchValue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPitchValue.Name = "lblPitchValue"
        Me.lblPitchValue.Size = New System.Drawing.Size(40, 16)
        Me.lblPitchValue.TabIndex = 6
        Me.lblPitchValue.Text = "000.0"
        Me.lblPitchValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRollValue
        '
        Me.lblRollValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRollValue.Location = New System.Drawing.Point(42, 8)
        Me.lblRollValue.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRollValue.Name = "lblRollValue"
        Me.lblRollValue.Size = New System.Drawing.Size(40, 16)
        Me.lblRollValue.TabIndex = 5
        Me.lblRollValue.Text = "000.0"
        Me.lblRollValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblYaw
        '
        Me.LblYaw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblYaw.ForeColor = System.Drawing.Color.Blue
        Me.LblYaw.Location = New System.Drawing.Point(8, 40)
        Me.LblYaw.Margin = New System.Windows.Forms.Padding(0)
        Me.LblYaw.Name = "LblYaw"
        Me.LblYaw.Size = New System.Drawing.Size(34, 16)
        Me.LblYaw.TabIndex = 4
        Me.LblYaw.Text = "Yaw"
        '
        'LblPitch
        '
        Me.LblPitch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPitch.ForeColor = System.Drawing.Color.Green
        Me.LblPitch.Location = New System.Drawing.Point(8, 24)
        Me.LblPitch.Margin = New System.Windows.Forms.Padding(0)
        Me.LblPitch.Name = "LblPitch"
        Me.LblPitch.Size = New System.Drawing.Size(34, 16)
        Me.LblPitch.TabIndex = 3
        Me.LblPitch.Text = "Pitch"
        '
        'LblRoll
        '
        Me.LblRoll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRoll.ForeColor = System.Drawing.Color.Red
        Me.LblRoll.Location = New System.Drawing.Point(8, 8)
        Me.LblRoll.Margin = New System.Windows.Forms.Padding(0)
        Me.LblRoll.Name = "LblRoll"
        Me.LblRoll.Size = New System.Drawing.Size(34, 16)
        Me.LblRoll.TabIndex = 2
        Me.LblRoll.Text = "Roll"
        '
        'ButtonTareReset
        '
        Me.ButtonTareReset.Location = New System.Drawing.Point(97, 331)
        Me.ButtonTareReset.Name = "ButtonTareReset"
        Me.ButtonTareReset.Size = New System.Drawing.Size(80, 21)
        Me.ButtonTareReset.TabIndex = 1
        Me.ButtonTareReset.Text = "Tare/re-align"
        Me.ButtonTareReset.UseVisualStyleBackColor = True
        '
        'ButtonDutReset
        '
        Me.ButtonDutReset.Location = New System.Drawing.Point(11, 331)
        Me.ButtonDutReset.Name = "ButtonDutReset"
        Me.ButtonDutReset.Size = New System.Drawing.Size(80, 21)
        Me.ButtonDutReset.TabIndex = 0
        Me.ButtonDutReset.Text = "DUT Reset"
        Me.ButtonDutReset.UseVisualStyleBackColor = True
        '
        'Form3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 485)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "Form3D"
        Me.Text = "Model View"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonTareReset As System.Windows.Forms.Button
    Friend WithEvents ButtonDutReset As System.Windows.Forms.Button
    Friend WithEvents LblYaw As System.Windows.Forms.Label
    Friend WithEvents LblPitch As System.Windows.Forms.Label
    Friend WithEvents LblRoll As System.Windows.Forms.Label
    Friend WithEvents lblRollValue As System.Windows.Forms.Label
    Friend WithEvents lblYawValue As System.Windows.Forms.Label
    Friend WithEvents lblPitchValue As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
