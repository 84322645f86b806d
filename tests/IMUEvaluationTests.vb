
Public Class PlotUCTests
    Private ReadOnly Plot As New PlotUC

    Private Sub AddXYZ()
        Plot.AddTrace("X", "X_GYRO_OUT")
        Plot.AddTrace("Y", "Y_GYRO_OUT")
        Plot.AddTrace("Z", "Z_GYRO_OUT")
    End Sub

    <Fact>
    Public Sub TracesAreColouredByOrder()
        AddXYZ()
        Plot.AddTrace("T", "TEMP_OUT")
        Assert.Equal({"Red", "Green", "Blue", "Black"}, Plot.Traces.Select(Function(t) t.ColorString))
    End Sub

    <Fact>
    Public Sub PlotStoresOneSampleATraceByIndexAndWrapsPastTheWidth()
        AddXYZ()
        Plot.Plot({1.5, -2.5, 3})
        Assert.Equal({1.5, -2.5, 3.0}, Plot.Traces.Select(Function(t) t.Yd(0)))

        Dim width As Integer = Plot.PictureBox1.Width
        For i As Integer = 1 To width
            Plot.Plot({i, 0, 0})
        Next
        Assert.Equal(width - 1, Plot.Traces(0).Yd(width - 1))
        Assert.True(Double.IsNaN(Plot.Traces(0).Yd(width)))
        Plot.Plot({7, 0, 0})
        Assert.Equal(7, Plot.Traces(0).Yd(0))
    End Sub

    <Fact>
    Public Sub ScaleAndGridStepTogetherAndWrap()
        CallPrivate(Plot, "ScaleUp_Click", Nothing, EventArgs.Empty)
        Assert.Equal(120, Plot.Ymax)
        Assert.Equal(50, Plot.Grid.HorizontalSpacingUnits)
        CallPrivate(Plot, "ScaleUp_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1, Plot.Ymax)
        Assert.Equal(0.25, Plot.Grid.HorizontalSpacingUnits)
        CallPrivate(Plot, "ScaleDown_Click", Nothing, EventArgs.Empty)
        Assert.Equal(120, Plot.Ymax)
        Assert.Equal(50, Plot.Grid.HorizontalSpacingUnits)
        CallPrivate(Plot, "GridDown_Click", Nothing, EventArgs.Empty)
        Assert.Equal(10, Plot.Grid.HorizontalSpacingUnits)
        Assert.Equal(120, Plot.Ymax)
    End Sub

    <Fact>
    Public Sub ClearKeepsSamplesUnlessToldToRestartAtZero()
        AddXYZ()
        Plot.Plot({1, 2, 3})
        Plot.Plot({4, 5, 6})
        Plot.ClearBitMap()
        Assert.Equal(4, Plot.Traces(0).Yd(1))

        Plot.ClearBitMap(SetTraceXtoZero:=True)
        Assert.True(Double.IsNaN(Plot.Traces(0).Yd(1)))
        Plot.Plot({9, 9, 9})
        Assert.Equal(9, Plot.Traces(2).Yd(0))
    End Sub

    <Fact>
    Public Sub StatisticsAreAveragePeakToPeakAndMeanAbsoluteDeviation()
        Dim trace As New PlotUC.TraceCLS("X", "X_GYRO_OUT", Pens.Red, 0)
        Array.Copy(New Double() {1, 3, 5, 7}, trace.Yd, 4)
        trace.CalcStats(4)
        Assert.Equal(4, trace.Average)
        Assert.Equal(6, trace.PKPK)
        Assert.Equal(2, trace.RMS)
        trace.CalcStats(1)
        Assert.Equal(4, trace.Average)
    End Sub

    <Fact>
    Public Sub StatNameStepsToTheNextTraceAndWraps()
        AddXYZ()
        Plot.lblName.Text = "Y"
        CallPrivate(Plot, "LBLStatName_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Z", Plot.lblName.Text)
        Assert.Equal("Blue", Plot.lblColor.Text)
        CallPrivate(Plot, "LBLStatName_Click", Nothing, EventArgs.Empty)
        Assert.Equal("X", Plot.lblName.Text)
    End Sub
End Class

Public Class WindowTests
    Private ReadOnly Forms As Global.IMU_Evaluation.My.MyProject.MyForms = Global.IMU_Evaluation.My.MyProject.Forms

    Public Sub New()
        DutModule.Reg = Map16480()
        DutModule.Dut = New StandInDut(DutModule.Reg)
    End Sub

    <Fact>
    Public Sub Draw3DShowsTheAnglesRounded()
        Using view As New Form3D
            view.InitOpenGL()
            view.Draw3D(12.34, -5.06, 359.96)
            Assert.Equal({"12.3", "-5.1", "360.0"}, {view.lblRollValue.Text, view.lblPitchValue.Text, view.lblYawValue.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ModelViewButtonsWriteCOMMANDAndClosingClearsTheFlag()
        Dim view As New Form3D
        view.Show()
        Assert.Equal({"COMMAND <- 0x0080"}, WritesDuring(AddressOf view.ButtonDutReset.PerformClick))
        Assert.Equal({"COMMAND <- 0x0100"}, WritesDuring(AddressOf view.ButtonTareReset.PerformClick))

        Forms.FormMain.form3DisVisible = True
        view.Close()
        Assert.False(Forms.FormMain.form3DisVisible)
    End Sub

    <Fact>
    Public Sub TickPlotsScaledSignedValuesAndFeedsTheModelViewOnlyWhileItIsOpen()
        Using main As New FormMain
            main.Show()
            main.Timer1.Stop()
            main.PlotUC1.ClearBitMap(SetTraceXtoZero:=True)
            DutModule.Dut.WriteUnsigned(DutModule.Reg("X_GYRO_OUT"), &HFFCE)
            DutModule.Dut.WriteUnsigned(DutModule.Reg("Y_GYRO_OUT"), 100)
            DutModule.Dut.WriteUnsigned(DutModule.Reg("ROLL_C23_OUT"), &HEAAB)
            CallPrivate(main, "Timer1_Tick", Nothing, EventArgs.Empty)
            Assert.Equal({-1.0, 2.0, 0.0}, main.PlotUC1.Traces.Select(Function(t) Math.Round(t.Yd(0), 9)))
            Assert.Equal("000.0", Forms.Form3D.lblRollValue.Text)

            main.ButtonModelView.PerformClick()
            CallPrivate(main, "Timer1_Tick", Nothing, EventArgs.Empty)
            Assert.Equal("-30.0", Forms.Form3D.lblRollValue.Text)
            Forms.Form3D.Close()
        End Using
    End Sub
End Class
