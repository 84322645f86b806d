Public Class ImuControlTests
    Private ReadOnly Reg As RegMapCollection = Map16480()
    Private ReadOnly Dut As New StandInDut(Reg)
    Private ReadOnly Imu As New ADIS16480Control(Reg, Dut)

    <Fact>
    Public Sub IdentityIsDecodedFromTheRegisters()
        Dut.WriteUnsigned(Reg("PROD_ID"), 16480)
        Dut.WriteUnsigned(Reg("REV"), &H105)
        Dut.WriteUnsigned(Reg("DAY_MONTH"), &H612)
        Dut.WriteUnsigned(Reg("YEAR"), &H2025)
        Dut.WriteUnsigned(Reg("ENDURANCE_UPR"), 1)
        Dut.WriteUnsigned(Reg("ENDURANCE_LWR"), 2)
        Assert.Equal(16480, Imu.GetProductNumber())
        Assert.Equal(1.05, Imu.GetRevision())
        Assert.Equal(6122025, Imu.GetCalDate())
        Assert.Equal(65538UI, Imu.ReadEndurance())

        Dut.WriteUnsigned(Reg("YEAR"), &H20A5)
        Assert.Equal(-1, Imu.GetCalDate())
    End Sub

    <Fact>
    Public Sub ADIS16480_DataReadyAndTriggerGoToFNCTIO_CTRL()
        Dut.WriteUnsigned(Reg("FNCTIO_CTRL"), &HF5)
        Imu.SetupDataReady(3, True, True)
        Assert.Equal(&HFEUI, Dut.ReadUnsigned(Reg("FNCTIO_CTRL")))

        Dut.WriteUnsigned(Reg("FNCTIO_CTRL"), &H1234)
        Imu.EnableExternalTrigger(True)
        Assert.Equal(&H12F4UI, Dut.ReadUnsigned(Reg("FNCTIO_CTRL")))
        Imu.EnableExternalTrigger(False)
        Assert.Equal(&H1204UI, Dut.ReadUnsigned(Reg("FNCTIO_CTRL")))
    End Sub

    <Fact>
    Public Sub FlashResetAndTareWriteCOMMAND()
        Assert.Equal({"COMMAND <- 0x0008"}, WritesDuring(AddressOf Imu.UpdateFlash))
        Assert.Equal({"COMMAND <- 0x0080"}, WritesDuring(AddressOf Imu.ResetDut))
        Assert.Equal({"COMMAND <- 0x0080"}, WritesDuring(AddressOf Imu.SetTare))
    End Sub
End Class

Public Class PartClassTests
    Private ReadOnly Reg As New RegMapCollection(OtherPartsMap)
    Private ReadOnly Dut As New StandInDut(Reg)

    Private Function Rate(ByVal part As adis16xxxControl, ByVal label As String, ByVal value As UInt32, Optional ByVal externalFrequency As Double = 0) As Double
        Dut.WriteUnsigned(Reg(label), value)
        Return part.GetSampleRate(externalFrequency)
    End Function

    <Fact>
    Public Sub SampleRateRuleOfEachPart()
        Assert.Equal(102.4, Rate(New adis16xxxControl(Reg, Dut), "SMPL_PRD", &H300), 9)
        Assert.Equal(50, Rate(New adis16xxxControl(Reg, Dut), "SMPL_PRD", &H300, 50))
        Assert.Equal(1230, Rate(New ADiS1648xControl(Reg, Dut), "DEC_RATE", 1))
        Assert.Equal(500, Rate(New ADiS1648xControl(Reg, Dut), "DEC_RATE", 1, 1000))
        Dut.WriteUnsigned(Reg("SMPL_PRD"), 1)
        Assert.Equal(4096, Rate(New adis16133Control(Reg, Dut), "DECI_RATE", 2))
        Assert.Equal(1 / (0.00024414 * 4), Rate(New adis16209Control(Reg, Dut), "SMPL_PRD", 3), 9)
        Assert.Equal(1 / (0.007568 * 4), Rate(New adis16209Control(Reg, Dut), "SMPL_PRD", &H83), 9)
        Assert.Equal(100, Rate(New adis16209Control(Reg, Dut), "SMPL_PRD", 3, 100))
        Assert.Equal(64, Rate(New adis16210Control(Reg, Dut), "AVG_CNT", 3, 100))
        Assert.Equal(1, Rate(New adis1622xControl(Reg, Dut, New CommandCollection), "SMPL_PRD", 3))
        Assert.Equal(1 / (0.001953 * 2), Rate(New adis16265Control(Reg, Dut), "SMPL_PRD", 1), 9)
        Assert.Equal(1 / (0.06054 * 2), Rate(New adis16265Control(Reg, Dut), "SMPL_PRD", &H81), 9)
        Assert.Equal(607.25, Rate(New adis16266Control(Reg, Dut), "SMPL_PRD", &HFA))
        Assert.Equal(1 / (0.018921 * 2), Rate(New adis16300Control(Reg, Dut), "SMPL_PRD", &H81), 3)
        Assert.Equal(75, Rate(New adis16300Control(Reg, Dut), "SMPL_PRD", &H81, 75))
        Assert.Equal(1 / 0.00061035, Rate(New adis16365Control(Reg, Dut), "SMPL_PRD", &H100), 9)
        Assert.Equal(75, Rate(New adis16365Control(Reg, Dut), "SMPL_PRD", &H81, 75))
        Assert.Equal(256, Rate(New adis16385Control(Reg, Dut), "SMPL_PRD", &H2FF))
        Assert.Equal(512, Rate(New adis16460Control(Reg, Dut), "DECIMATE", &H803))
        Assert.Equal(75, Rate(New adis16460Control(Reg, Dut), "DECIMATE", &H803, 75))
    End Sub

    <Fact>
    Public Sub DataReadySetup()
        Dim base As New adis16xxxControl(Reg, Dut)
        Dut.WriteUnsigned(Reg("MSC_CTRL"), &HF5)
        base.SetupDataReady(2, True, True)
        Assert.Equal(&HF7UI, Dut.ReadUnsigned(Reg("MSC_CTRL")))
        Assert.Throws(Of ArgumentException)(Sub() base.SetupDataReady(3, True, True))

        Dut.WriteUnsigned(Reg("MSC_CTRL"), &HF5)
        Call New adis16209Control(Reg, Dut).SetupDataReady(1, True, True)
        Assert.Equal(&HF6UI, Dut.ReadUnsigned(Reg("MSC_CTRL")))

        ' 16210: each line keeps the other line's bits.
        Dim part16210 As New adis16210Control(Reg, Dut)
        Dut.WriteUnsigned(Reg("DIO_CTRL"), &HFF)
        part16210.SetupDataReady(1, True, True)
        Assert.Equal(&H37UI, Dut.ReadUnsigned(Reg("DIO_CTRL")))
        Dut.WriteUnsigned(Reg("DIO_CTRL"), &HFF)
        part16210.SetupDataReady(2, True, True)
        Assert.Equal(&H1FUI, Dut.ReadUnsigned(Reg("DIO_CTRL")))

        Dut.WriteUnsigned(Reg("MSC_CTRL"), &H1FE)
        Call New adis16460Control(Reg, Dut).SetupDataReady(2, False, True)
        Assert.Equal(&HFFUI, Dut.ReadUnsigned(Reg("MSC_CTRL")))
        Call New adis16460Control(Reg, Dut).SetupDataReady(2, False, False)
        Assert.Equal(&HFEUI, Dut.ReadUnsigned(Reg("MSC_CTRL")))
    End Sub

    <Fact>
    Public Sub ExternalTrigger()
        Dim part1644x As New adis1644xControl(Reg, Dut)
        Dut.WriteUnsigned(Reg("SMPL_PRD"), &HA01)
        part1644x.EnableExternalTrigger(True)
        Assert.Equal(&HA00UI, Dut.ReadUnsigned(Reg("SMPL_PRD")))
        part1644x.EnableExternalTrigger(False)
        Assert.Equal(&HA01UI, Dut.ReadUnsigned(Reg("SMPL_PRD")))

        Dim part16460 As New adis16460Control(Reg, Dut)
        Dut.WriteUnsigned(Reg("DECIMATE"), &H10)
        part16460.EnableExternalTrigger(True)
        Assert.Equal(&H14UI, Dut.ReadUnsigned(Reg("DECIMATE")))
        part16460.EnableExternalTrigger(False)
        Assert.Equal(&H10UI, Dut.ReadUnsigned(Reg("DECIMATE")))
    End Sub

    <Fact>
    Public Sub BaseGyroScaleFollowsSENS_AVGFromTheFirstScale()
        Dim base As New adis16xxxControl(Reg, Dut)
        Dut.WriteUnsigned(Reg("SENS_AVG"), &H200)
        base.SetGyroScale()
        base.SetGyroScale()
        For Each label As String In {"X_GYRO_OUT", "Y_GYRO_OUT", "Z_GYRO_OUT"}
            Assert.Equal(0.025, Reg(label).Scale)
        Next

        Dut.WriteUnsigned(Reg("SENS_AVG"), &H300)
        base.SetGyroScale()
        Assert.Equal(0.025, Reg("Z_GYRO_OUT").Scale)

        Dut.WriteUnsigned(Reg("SENS_AVG"), &H100)
        base.SetGyroScale()
        Assert.Equal(0.0125, Reg("X_GYRO_OUT").Scale)
    End Sub

    <Fact>
    Public Sub ADIS16300GyroScaleTable()
        Dim part As New adis16300Control(Reg, Dut)
        For Each row As Double() In {New Double() {&H400, 0.05}, New Double() {&H200, 0.025}, New Double() {&H100, 0.0125}}
            Dut.WriteUnsigned(Reg("SENS_AVG"), CUInt(row(0)))
            part.SetGyroScale()
            Assert.Equal(row(1), Reg("X_GYRO_OUT").Scale, 6)
        Next
    End Sub
End Class

Public Class FactoryCommandTests
    Private ReadOnly Reg As RegMapCollection = Map16480()
    Private ReadOnly Dut As New StandInDut(Reg)
    Private ReadOnly Factory As New adisFactoryCommands(Reg, Dut)

    <Fact>
    Public Sub DefaultsAreCheckedAndWrittenAfterKEYCODE()
        Assert.Equal(0, Factory.CheckDefaults())
        Dut.WriteUnsigned(Reg("MSC_CTRL"), 0)
        Dut.WriteUnsigned(Reg("DEC_RATE"), 4)
        Assert.Equal(2, Factory.CheckDefaults())

        Dim lines() As String = WritesDuring(AddressOf Factory.WriteDefaults)
        Assert.Equal("KEYCODE <- 0x2957", lines(0))
        Assert.Equal(7, lines.Length)
        Assert.Equal(0, Factory.CheckDefaults())
    End Sub

    <Fact>
    Public Sub SignatureAndCalibrationDateRoundTrip()
        Factory.WriteSignature(&H12345678UI)
        Assert.Equal(&H12345678UI, Factory.ReadSignature())
        Factory.WriteCalDate(12152026)
        Assert.Equal(&H1215UI, Dut.ReadUnsigned(Reg("DAY_MONTH")))
        Assert.Equal(12152026, Factory.GetCalDate())
    End Sub

    <Fact>
    Public Sub UpdateSignatureCopiesTheChecksum()
        Dut.WriteUnsigned(Reg("CHCKSUM_UPR"), &HABCD)
        Dut.WriteUnsigned(Reg("CHCKSUM_LWR"), &H1234)
        Dim lines() As String = WritesDuring(AddressOf Factory.UpdateSignature)
        Assert.Contains("COMMAND <- 0x0004", lines)
        Assert.Equal(&HABCD1234UI, Factory.ReadSignature())
    End Sub

    <Fact>
    Public Sub HardwareConfigurationIsWrittenOnlyWhenItDiffers()
        Dim unlockOnly() As String = {"KEYCODE <- 0x2957"}
        Dim change() As String = {"KEYCODE <- 0x2957", "HDWR_CNFG <- 0x8521", "COMMAND <- 0x0008", "COMMAND <- 0x0080"}
        Assert.Equal(unlockOnly, WritesDuring(AddressOf Factory.DisableMagnetometer))
        Assert.Equal(change, WritesDuring(AddressOf Factory.EnableMagnetometer))
        Assert.Equal(unlockOnly, WritesDuring(AddressOf Factory.EnableBarometer))
        change(1) = "HDWR_CNFG <- 0x8021"
        Assert.Equal(change, WritesDuring(AddressOf Factory.DisableBarometer))
    End Sub
End Class
