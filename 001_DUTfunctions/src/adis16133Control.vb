Imports adisInterface

''' <summary>
''' Keeps the adis1644xControl behaviour except for the sample-rate calculation and gyro scaling,
''' which are replaced below.
''' </summary>
Public Class adis16133Control
    Inherits adis1644xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    ''' <summary>
    ''' Reads both registers from the device on every call, and the sampleFrequency argument plays
    ''' no part in the result.
    ''' </summary>
    Public Overrides Function GetSampleRate(Optional ByVal sampleFrequency As Double = 0) As Double
        Dim deciRate As Long
        Dim sampleRate As Double
        Dim SMPL_PRD As Long

        SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD"))
        deciRate = Dut.ReadUnsigned(Reg("DECI_RATE"))
        ' Rate is 32768 / (SMPL_PRD + 1), halved DECI_RATE times. For example, SMPL_PRD 1 and
        ' DECI_RATE 2 give 16384 / 4 = 4096.
        sampleRate = (32768.0# / (SMPL_PRD + 1)) / (2.0# ^ deciRate)
        Return sampleRate
    End Function

    ''' <summary>
    ''' The empty body means gyro scale setup does nothing for this device.
    ''' </summary>
    Public Overrides Sub SetGyroScale()
    End Sub

End Class
