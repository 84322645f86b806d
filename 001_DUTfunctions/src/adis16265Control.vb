' Derives the sample rate from SMPL_PRD and inherits the external trigger switch kept in bit 0 of
' that same register.
Imports adisInterface
Public Class adis16265Control
    Inherits adis1644xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim sampleFrequency As Double
        Dim SMPL_PRD As Long
        Dim internalFrequency As Double = 0.001953
        Dim factor As Double
        Dim ratio As Long

        ' externalFrequency is ignored. Bit 7 picks a 0.001953 or 0.06054 time base, so 0x00 gives
        ' about 512.
        SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFFS

        factor = (SMPL_PRD And &H80S) / 128.0#
        If factor = 1 Then internalFrequency = 0.06054

        ratio = SMPL_PRD And &H7FS
        sampleFrequency = 1.0 / (internalFrequency * (ratio + 1))
        Return sampleFrequency
    End Function

End Class
