Imports adisInterface
Imports RegMapClasses
Public Class adis16460Control
    Inherits adis16xxxControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom, Nothing)
        Dut = dutCom
        Me.Reg = Reg

    End Sub

    Public Overrides Sub SetGyroScale()
       
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        ' NOTES: Without an external frequency, the sample frequency is set by the DECIMATE register only.
        Dim sampleFrequency As Double
        Dim dec As Double
        ' A positive external frequency is returned without reading DECIMATE.
        If externalFrequency > 0 Then
            sampleFrequency = externalFrequency
        Else
            ' Only bits 0-10 count, so the rate runs from 2048 down to 1. For example, DECIMATE 3
            ' gives 512.
            dec = (Dut.ReadUnsigned(Reg("DECIMATE")) And &H7FFS) 'decimation value (max 2047) plus 1
            sampleFrequency = 2048.0# / (1.0# + dec)
        End If

        Return sampleFrequency
    End Function

    Public Overrides Sub EnableExternalTrigger(ByVal enable As Boolean)
        'Default = False. This register is a toggle switch which turns the SYNC ON. If it was already ON,
        'it will turn it OFF, and vice versa

        Dim Value As UInteger
        Value = Dut.ReadUnsigned(Reg("DECIMATE"))
        If enable Then
            Value = Value Or &H4US ' B2 = 1 ENABLE
        Else
            Value = Value And &HFFBS ' B2 = 0 DISABLE
        End If
        Dut.WriteUnsigned(Reg("DECIMATE"), Value)
    End Sub

    ''' <summary>
    ''' dio and Enable are not used; only bit 0 of MSC_CTRL is set or cleared for polarity.
    ''' </summary>
    Public Overrides Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean)
        'DataReady = DIO2 for this part.
        'dio = 2; Enable = do not care; Polarity is set by the MSC_CTRL register.
        'Polarity = 0 is active low; = 1 is active high.

        Dim Value As UInteger
        Dim Mask As UInteger = &HFES
        ' Bit 0 and the bits above 7 are cleared before the value is written back.
        Value = Dut.ReadUnsigned(Reg("MSC_CTRL")) And Mask
        If Polarity Then
            Value = Value Or &H1S
        End If

        Dut.WriteUnsigned(Reg("MSC_CTRL"), Value)

    End Sub
End Class
