' Computes the sample rate from the averaging count and sets up one of two data-ready lines in
' DIO_CTRL. The gyro scale and external trigger overrides do nothing, so SMPL_PRD is never
' written.
Imports adisInterface
Public Class adis16210Control
    Inherits adis1644xControl


    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim Power As Double
        Dim divisor As Double
        Dim sampleFrequency As Double
        ' externalFrequency is ignored and the rate is 512 / 2^AVG_CNT, so AVG_CNT = 3 gives 64.
        Power = Dut.ReadUnsigned(Reg("AVG_CNT"))
        divisor = 2.0# ^ Power
        sampleFrequency = (1024.0# / 2.0#) / divisor

        Return sampleFrequency
    End Function

    Public Overrides Sub SetGyroScale()
    End Sub

    Public Overrides Sub EnableExternalTrigger(ByVal enable As Boolean)
    End Sub

    Public Overrides Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean)
        Dim Value As UInteger

        If Not (1 <= dio And dio <= 2) Then
            Throw New ArgumentException("DIO must be in the range 1 to 2.")
        End If

        'enable DIO
        'disable DIO by setting b0-b7
        'select polarity : b0 for Dio1, b1 for dio2
        Value = Dut.ReadUnsigned(Reg("DIO_CTRL"))
        ' For dio 1, mask 0x32 keeps bits 1, 4 and 5, bit 2 enables and bit 0 sets polarity. For
        ' dio 2, mask 0x0D keeps bits 0, 2 and 3, bit 4 enables and bit 1 sets polarity. Each
        ' branch keeps the other line's settings.
        If dio = 1 Then
            Value = (Dut.ReadUnsigned(Reg("DIO_CTRL")) And &H32S)
            If Enable Then
                Value = Value Or &H4S
            End If
            If Polarity Then
                Value = Value Or &H1S
            End If
        Else
            Value = (Dut.ReadUnsigned(Reg("DIO_CTRL")) And &HDS)
            If Enable Then
                Value = Value Or &H10S
            End If
            If Polarity Then
                Value = Value Or &H2S
            End If
        End If
        Dut.WriteUnsigned(Reg("DIO_CTRL"), Value)
    End Sub

End Class
