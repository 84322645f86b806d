' Derives the sample rate from the low three bits of SMPL_PRD.
Imports adisInterface
Public Class adis16266Control
    Inherits adis1644xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim sampleFrequency As Double
        Dim SMPL_PRD As Long
        Dim ratio As Long

        SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFFS
        ' The rate is 2429 / 2^ratio, so ratio 2 gives 607.25; externalFrequency is ignored.
        ratio = SMPL_PRD And &H7S
        sampleFrequency = (2429.0# / (2.0# ^ ratio))
        Return sampleFrequency
    End Function

End Class
