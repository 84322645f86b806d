<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlotUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TLPstats = New System.Windows.Forms.TableLayoutPanel()
        Me.LBLStatName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblAverage = New System.Windows.Forms.Label()
        Me.lblPkPk = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbLRMS = New System.Windows.Forms.Label()
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.ckCursorLocation = New System.Windows.Forms.CheckBox()
        Me.ckStats = New System.Windows.Forms.CheckBox()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GridDown = New System.Windows.Forms.Label()
        Me.GridUp = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ScaleDown = New System.Windows.Forms.Label()
        Me.ScaleUp = New System.Windows.Forms.Label()
        Me.lblclose = New System.Windows.Forms.Label()
        Me.LBLGridSpacing = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblScale2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPkPos = New System.Windows.Forms.Label()
        Me.lblCursorY = New System.Windows.Forms.Label()
        Me.lblCursorX = New System.Windows.Forms.Label()
        Me.lblZero = New System.Windows.Forms.Label()
        Me.lblPkNeg = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLPstats.SuspendLayout()
        Me.PanelMenu.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.MinimumSize = New System.Drawing.Size(10, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(578, 287)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'TLPstats
        '
        Me.TLPstats.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TLPstats.BackColor = System.Drawing.Color.GhostWhite
        Me.TLPstats.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TLPstats.ColumnCount = 2
        Me.TLPstats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TLPstats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPstats.Controls.Add(Me.LBLStatName, 0, 0)
        Me.TLPstats.Controls.Add(Me.Label2, 0, 1)
        Me.TLPstats.Controls.Add(Me.Label5, 0, 2)
        Me.TLPstats.Controls.Add(Me.Label6, 0, 3)
        Me.TLPstats.Controls.Add(Me.lblName, 1, 0)
        Me.TLPstats.Controls.Add(Me.lblColor, 1, 1)
        Me.TLPstats.Controls.Add(Me.lblAverage, 1, 2)
        Me.TLPstats.Controls.Add(Me.lblPkPk, 1, 3)
        Me.TLPstats.Controls.Add(Me.Label4, 0, 4)
        Me.TLPstats.Controls.Add(Me.LbLRMS, 1, 4)
        Me.TLPstats.Location = New System.Drawing.Point(478, 3)
        Me.TLPstats.Name = "TLPstats"
        Me.TLPstats.RowCount = 5
        Me.TLPstats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.40608!))
        Me.TLPstats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.40608!))
        Me.TLPstats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.40608!))
        Me.TLPstats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.40608!))
        Me.TLPstats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.37568!))
        Me.TLPstats.Size = New System.Drawing.Size(97, 71)
        Me.TLPstats.TabIndex = 11
        Me.TLPstats.Visible = False
        '
        'LBLStatName
        '
        Me.LBLStatName.AutoSize = True
        Me.LBLStatName.BackColor = System.Drawing.Color.Gainsboro
        Me.LBLStatName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLStatName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LBLStatName.Location = New System.Drawing.Point(4, 1)
        Me.LBLStatName.Name = "LBLStatName"
        Me.LBLStatName.Size = New System.Drawing.Size(37, 13)
        Me.LBLStatName.TabIndex = 0
        Me.LBLStatName.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Color"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Avg"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "PkPk"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(50, 1)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(43, 13)
        Me.lblName.TabIndex = 6
        Me.lblName.Text = "TraceName"
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(50, 15)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(42, 13)
        Me.lblColor.TabIndex = 7
        Me.lblColor.Text = "TraceColor"
        Me.lblColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAverage
        '
        Me.lblAverage.AutoSize = True
        Me.lblAverage.Location = New System.Drawing.Point(50, 29)
        Me.lblAverage.Name = "lblAverage"
        Me.lblAverage.Size = New System.Drawing.Size(41, 13)
        Me.lblAverage.TabIndex = 10
        Me.lblAverage.Text = "Average"
        '
        'lblPkPk
        '
        Me.lblPkPk.AutoSize = True
        Me.lblPkPk.Location = New System.Drawing.Point(50, 43)
        Me.lblPkPk.Name = "lblPkPk"
        Me.lblPkPk.Size = New System.Drawing.Size(33, 13)
        Me.lblPkPk.TabIndex = 11
        Me.lblPkPk.Text = "PkPk"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "stDev"
        '
        'LbLRMS
        '
        Me.LbLRMS.AutoSize = True
        Me.LbLRMS.Location = New System.Drawing.Point(50, 57)
        Me.LbLRMS.Name = "LbLRMS"
        Me.LbLRMS.Size = New System.Drawing.Size(35, 13)
        Me.LbLRMS.TabIndex = 13
        Me.LbLRMS.Text = "stDev"
        '
        'PanelMenu
        '
        Me.PanelMenu.BackColor = System.Drawing.Color.Ivory
        Me.PanelMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMenu.Controls.Add(Me.ckCursorLocation)
        Me.PanelMenu.Controls.Add(Me.ckStats)
        Me.PanelMenu.Controls.Add(Me.ButtonClear)
        Me.PanelMenu.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelMenu.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelMenu.Controls.Add(Me.lblclose)
        Me.PanelMenu.Controls.Add(Me.LBLGridSpacing)
        Me.PanelMenu.Controls.Add(Me.Label1)
        Me.PanelMenu.Controls.Add(Me.lblScale2)
        Me.PanelMenu.Controls.Add(Me.Label3)
        Me.PanelMenu.Controls.Add(Me.Label7)
        Me.PanelMenu.Location = New System.Drawing.Point(140, 9)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(231, 107)
        Me.PanelMenu.TabIndex = 12
        Me.PanelMenu.Visible = False
        '
        'ckCursorLocation
        '
        Me.ckCursorLocation.AutoSize = True
        Me.ckCursorLocation.Location = New System.Drawing.Point(9, 86)
        Me.ckCursorLocation.Name = "ckCursorLocation"
        Me.ckCursorLocation.Size = New System.Drawing.Size(100, 17)
        Me.ckCursorLocation.TabIndex = 13
        Me.ckCursorLocation.Text = "Cursor Location"
        Me.ckCursorLocation.UseVisualStyleBackColor = True
        '
        'ckStats
        '
        Me.ckStats.AutoSize = True
        Me.ckStats.Location = New System.Drawing.Point(128, 85)
        Me.ckStats.Name = "ckStats"
        Me.ckStats.Size = New System.Drawing.Size(98, 17)
        Me.ckStats.TabIndex = 12
        Me.ckStats.Text = "Show Statistics"
        Me.ckStats.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(167, 42)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(39, 22)
        Me.ButtonClear.TabIndex = 11
        Me.ButtonClear.Text = "Clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GridDown, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GridUp, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(105, 37)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(20, 31)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'GridDown
        '
        Me.GridDown.AutoSize = True
        Me.GridDown.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GridDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridDown.Location = New System.Drawing.Point(3, 15)
        Me.GridDown.Name = "GridDown"
        Me.GridDown.Size = New System.Drawing.Size(14, 16)
        Me.GridDown.TabIndex = 1
        Me.GridDown.Text = "<"
        '
        'GridUp
        '
        Me.GridUp.AutoSize = True
        Me.GridUp.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GridUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridUp.Location = New System.Drawing.Point(3, 0)
        Me.GridUp.Name = "GridUp"
        Me.GridUp.Size = New System.Drawing.Size(14, 15)
        Me.GridUp.TabIndex = 0
        Me.GridUp.Text = ">"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ScaleDown, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ScaleUp, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(40, 37)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(20, 31)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'ScaleDown
        '
        Me.ScaleDown.AutoSize = True
        Me.ScaleDown.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ScaleDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScaleDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScaleDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleDown.Location = New System.Drawing.Point(3, 15)
        Me.ScaleDown.Name = "ScaleDown"
        Me.ScaleDown.Size = New System.Drawing.Size(14, 16)
        Me.ScaleDown.TabIndex = 1
        Me.ScaleDown.Text = "<"
        '
        'ScaleUp
        '
        Me.ScaleUp.AutoSize = True
        Me.ScaleUp.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ScaleUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScaleUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScaleUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleUp.Location = New System.Drawing.Point(3, 0)
        Me.ScaleUp.Name = "ScaleUp"
        Me.ScaleUp.Size = New System.Drawing.Size(14, 15)
        Me.ScaleUp.TabIndex = 0
        Me.ScaleUp.Text = ">"
        '
        'lblclose
        '
        Me.lblclose.AutoSize = True
        Me.lblclose.BackColor = System.Drawing.Color.Gainsboro
        Me.lblclose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblclose.Location = New System.Drawing.Point(191, 4)
        Me.lblclose.Margin = New System.Windows.Forms.Padding(2)
        Me.lblclose.Name = "lblclose"
        Me.lblclose.Size = New System.Drawing.Size(35, 15)
        Me.lblclose.TabIndex = 0
        Me.lblclose.Text = "Close"
        '
        'LBLGridSpacing
        '
        Me.LBLGridSpacing.AutoSize = True
        Me.LBLGridSpacing.Location = New System.Drawing.Point(72, 47)
        Me.LBLGridSpacing.Name = "LBLGridSpacing"
        Me.LBLGridSpacing.Size = New System.Drawing.Size(13, 13)
        Me.LBLGridSpacing.TabIndex = 7
        Me.LBLGridSpacing.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(72, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Grid Spacing"
        '
        'lblScale2
        '
        Me.lblScale2.AutoSize = True
        Me.lblScale2.Location = New System.Drawing.Point(7, 48)
        Me.lblScale2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblScale2.Name = "lblScale2"
        Me.lblScale2.Size = New System.Drawing.Size(13, 13)
        Me.lblScale2.TabIndex = 5
        Me.lblScale2.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Full Scale"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Plot Options Menu"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(40, 6)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 13)
        Me.lblTitle.TabIndex = 13
        Me.lblTitle.Text = "Title"
        '
        'lblPkPos
        '
        Me.lblPkPos.AutoSize = True
        Me.lblPkPos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblPkPos.Location = New System.Drawing.Point(2, 6)
        Me.lblPkPos.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPkPos.Name = "lblPkPos"
        Me.lblPkPos.Size = New System.Drawing.Size(13, 13)
        Me.lblPkPos.TabIndex = 14
        Me.lblPkPos.Text = "1"
        '
        'lblCursorY
        '
        Me.lblCursorY.AutoSize = True
        Me.lblCursorY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursorY.Location = New System.Drawing.Point(94, 265)
        Me.lblCursorY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCursorY.Name = "lblCursorY"
        Me.lblCursorY.Size = New System.Drawing.Size(32, 13)
        Me.lblCursorY.TabIndex = 15
        Me.lblCursorY.Text = "Y = 0"
        Me.lblCursorY.Visible = False
        '
        'lblCursorX
        '
        Me.lblCursorX.AutoSize = True
        Me.lblCursorX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCursorX.Location = New System.Drawing.Point(40, 265)
        Me.lblCursorX.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCursorX.Name = "lblCursorX"
        Me.lblCursorX.Size = New System.Drawing.Size(32, 13)
        Me.lblCursorX.TabIndex = 16
        Me.lblCursorX.Text = "X = 0"
        Me.lblCursorX.Visible = False
        '
        'lblZero
        '
        Me.lblZero.AutoSize = True
        Me.lblZero.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblZero.Location = New System.Drawing.Point(3, 126)
        Me.lblZero.Name = "lblZero"
        Me.lblZero.Size = New System.Drawing.Size(13, 13)
        Me.lblZero.TabIndex = 17
        Me.lblZero.Text = "0"
        '
        'lblPkNeg
        '
        Me.lblPkNeg.AutoSize = True
        Me.lblPkNeg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblPkNeg.Location = New System.Drawing.Point(3, 265)
        Me.lblPkNeg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPkNeg.Name = "lblPkNeg"
        Me.lblPkNeg.Size = New System.Drawing.Size(16, 13)
        Me.lblPkNeg.TabIndex = 18
        Me.lblPkNeg.Text = "-1"
        '
        'PlotUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblPkNeg)
        Me.Controls.Add(Me.lblZero)
        Me.Controls.Add(Me.PanelMenu)
        Me.Controls.Add(Me.TLPstats)
        Me.Controls.Add(Me.lblCursorX)
        Me.Controls.Add(Me.lblCursorY)
        Me.Controls.Add(Me.lblPkPos)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "PlotUC"
        Me.Size = New System.Drawing.Size(578, 287)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLPstats.ResumeLayout(False)
        Me.TLPstats.PerformLayout()
        Me.PanelMenu.ResumeLayout(False)
        Me.PanelMenu.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TLPstats As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LBLStatName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lblAverage As System.Windows.Forms.Label
    Friend WithEvents lblPkPk As System.Windows.Forms.Label
    Friend WithEvents PanelMenu As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblPkPos As System.Windows.Forms.Label
    Friend WithEvents lblCursorY As System.Windows.Forms.Label
    Friend WithEvents lblCursorX As System.Windows.Forms.Label
    Friend WithEvents lblclose As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblScale2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LBLGridSpacing As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GridDown As System.Windows.Forms.Label
    Friend WithEvents GridUp As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ScaleDown As System.Windows.Forms.Label
    Friend WithEvents ScaleUp As System.Windows.Forms.Label
    Friend WithEvents ckStats As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents lblZero As System.Windows.Forms.Label
    Friend WithEvents lblPkNeg As System.Windows.Forms.Label
    Friend WithEvents ckCursorLocation As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbLRMS As System.Windows.Forms.Label

End Class
