' Reads and writes device registers through Dut, naming them with the Reg map. The sample rate
' comes from DEC_RATE. The data-ready and external trigger settings share FNCTIO_CTRL, so each is
' read, masked and written back, and the other field survives every call.
Imports adisInterface
Public Class ADiS1648xControl
    Inherits adis16xxxControl


    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom, Nothing)
        Dut = dutCom
        Me.Reg = Reg
    End Sub

    ''' <summary>
    ''' Either the external clock or a fixed 2460 is divided by DEC_RATE + 1, so DEC_RATE = 9 gives
    ''' 246.
    ''' </summary>
    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim SampleRate As Double

        If externalFrequency > 0 Then
            SampleRate = externalFrequency / (Dut.ReadUnsigned(Reg("DEC_RATE")) + 1UI)
        Else
            SampleRate = 2460 / (Dut.ReadUnsigned(Reg("DEC_RATE")) + 1UI)
        End If

        Return SampleRate
    End Function

    Public Overrides Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean)
        Dim Value As UInteger
        If Not (1 <= dio And dio <= 4) Then
            Throw New ArgumentException("DIO must be in the range 1 to 4.")
        End If

        'Select DIO line
        Value = Dut.ReadUnsigned(Reg("FNCTIO_CTRL")) And &HFFF0UI
        ' Bits 0-1 hold dio - 1, bit 3 enables and bit 2 sets polarity, so dio 3 with both flags
        ' set gives a low nibble of 0xE.
        Value = Value Or CUInt(dio - 1)

        'Enable Data Ready
        If Enable Then
            Value = Value Or &H8S
        End If

        'Set polarity (0=low, 1=high)
        If Polarity Then
            Value = Value Or &H4S
        End If

        Dut.WriteUnsigned(Reg("FNCTIO_CTRL"), Value)
    End Sub

    Public Overrides Sub EnableExternalTrigger(ByVal enable As Boolean)
        Dim Value As UInteger
        ' Bits 4-7 are cleared first; enabling sets all four, and disabling leaves them zero.
        Value = Dut.ReadUnsigned(Reg("FNCTIO_CTRL")) And &HFF0FUI
        If enable Then
            Value = Value Or &HF0S
        Else
            Value = Value And &HFF7FUI
        End If
        Dut.WriteUnsigned(Reg("FNCTIO_CTRL"), Value)
    End Sub


    Public Overrides Sub SetGyroScale()
        'do nothing
    End Sub

End Class
