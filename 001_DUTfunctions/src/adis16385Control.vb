' Derives the sample rate from the upper byte of SMPL_PRD.
Imports adisInterface
Public Class adis16385Control
    Inherits adis1644xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim sampleFrequency As Double
        Dim power As Double
        Dim divisor As Double
        Dim SMPL_PRD As Long
        ' The low byte is dropped and the upper byte is the exponent in 1024 / 2^power, so an
        ' upper byte of 2 gives 256; externalFrequency is ignored.
        SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFF00UL
        power = (SMPL_PRD / 256.0#)
        divisor = 2.0# ^ power
        sampleFrequency = 1024.0# / divisor

        Return sampleFrequency
    End Function

End Class
