' Derives the sample rate from SMPL_PRD unless a positive external frequency is given, and
' inherits the external trigger switch.
Imports adisInterface
Public Class adis16365Control
    Inherits adis1644xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim sampleFrequency As Double
        Dim SMPL_PRD As Long
        Dim internalFrequency As Double = 0.00061035
        Dim factor As Double
        Dim ratio As Long

        If externalFrequency > 0 Then
            sampleFrequency = externalFrequency
        Else
            SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFFS
            ' Bit 7 switches the time base from 0.00061035 to 0.018921, so with bit 7 set and
            ' ratio 0 the rate is about 52.85.
            factor = (SMPL_PRD And &H80S) / 128.0#
            If factor = 1 Then internalFrequency = 0.018921
            ratio = SMPL_PRD And &H7FS
            sampleFrequency = 1.0 / (internalFrequency * (ratio + 1))
        End If

        Return sampleFrequency
    End Function


End Class
