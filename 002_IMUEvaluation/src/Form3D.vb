''' <summary>
''' Displays a 3D view of device orientation in Panel1 through an OGLclass instance, next to numeric
''' roll, pitch and yaw labels. InitOpenGL must bind the panel's handle before Draw3D renders
''' frames, and each panel resize re-sends the size to the scene. Two buttons write command values
''' to the DUT COMMAND register: one resets the device, the other tares and re-aligns it. Closing
''' the window clears FormMain.form3DisVisible.
''' </summary>
Public Class Form3D
    Public openglObj As New OGLclass

    ''' <summary>
    ''' Binds OpenGL to the panel's window handle first, then sizes the scene, passing height before
    ''' width.
    ''' </summary>
    Public Sub InitOpenGL()
        openglObj.InitOpenGL(Panel1.Handle)
        openglObj.ResizeScene(Panel1.Height, Panel1.Width)
    End Sub

    Private Sub Form3D_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        setButtonPositions()
        Dim Str As String
        Str = "DUT orientation must be set for valid alignment." + vbCrLf
        Str = Str + "+Y axis pointing to magnetic North," + vbCrLf
        Str = Str + "+X axis pointing to East." + vbCrLf
        ToolTip1.SetToolTip(Me.ButtonTareReset, Str)
        ' The tooltip appears without delay and stays up for 30 seconds.
        ToolTip1.InitialDelay = 0
        ToolTip1.ReshowDelay = 0
        ToolTip1.AutoPopDelay = 30000
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        openglObj.ResizeScene(Panel1.Height, Panel1.Width)
    End Sub

    ''' <summary>
    ''' Renders the scene, then shows each angle to one decimal, so 12.36 becomes 12.4.
    ''' </summary>
    Public Sub Draw3D(ByVal angleX As Single, ByVal angleY As Single, ByVal angleZ As Single)
        openglObj.Draw(angleX, angleY, angleZ)
        lblRollValue.Text = angleX.ToString("0.0")
        lblPitchValue.Text = angleY.ToString("0.0")
        lblYawValue.Text = angleZ.ToString("0.0")
    End Sub

    Private Sub ButtonDutReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDutReset.Click
        ' Reset the DUT
        Dut.WriteUnsigned(Reg("COMMAND"), &H80)
    End Sub

    Private Sub ButtonTareReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTareReset.Click
        ' Tare and re-align
        Dut.WriteUnsigned(Reg("COMMAND"), &H100)
    End Sub

    Private Sub Form3D_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormMain.form3DisVisible = False
    End Sub

    Private Sub Form3D_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        setButtonPositions()
    End Sub

    ''' <summary>
    ''' Keeps both buttons 5 pixels above the panel's bottom edge, and runs on load and on every
    ''' form resize.
    ''' </summary>
    Private Sub setButtonPositions()
        ButtonDutReset.Top = Panel1.Height - ButtonDutReset.Height - 5
        ButtonTareReset.Top = Panel1.Height - ButtonTareReset.Height - 5
    End Sub
End Class
