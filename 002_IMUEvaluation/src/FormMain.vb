Public Class FormMain
    Public form3DisVisible As Boolean

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Reg = New RegMapCollection(My.Resources.RegDataFile_16480)
        Dut = New StandInDut(Reg)
        PlotUC1.Title = "Gyroscope (deg/sec)"
        PlotUC1.AddTrace("X gyro", "X_GYRO_OUT")
        PlotUC1.AddTrace("Y gyro", "Y_GYRO_OUT")
        PlotUC1.AddTrace("Z gyro", "Z_GYRO_OUT")
        Timer1.Start()
    End Sub

    Private Sub ButtonModelView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonModelView.Click
        Form3D.Show()
        Form3D.InitOpenGL()
        form3DisVisible = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim values As New List(Of Double)
        For Each t As PlotUC.TraceCLS In PlotUC1.Traces
            values.Add(ReadScaled(t.RegName))
        Next
        PlotUC1.Plot(values)
        If form3DisVisible Then
            Form3D.Draw3D(ReadScaled("ROLL_C23_OUT"), ReadScaled("PITCH_C31_OUT"), ReadScaled("YAW_C32_OUT"))
        End If
    End Sub

    ''' <summary>
    ''' The register's 16-bit word as two's complement, times its Scale. Example: &amp;HFFCE with
    ''' scale 0.02 gives -1.
    ''' </summary>
    Private Function ReadScaled(ByVal regName As String) As Double
        Dim word As Integer = Dut.ReadUnsigned(Reg(regName))
        If word > &H7FFF Then word -= &H10000
        Return word * Reg(regName).Scale
    End Function
End Class
