' Works out this device's sample rate and configures its data-ready line. The external trigger
' override writes nothing, so SMPL_PRD keeps its trigger bit.
Imports adisInterface
Public Class adis16209Control
    Inherits adis1644xControl


    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim sampleFrequency As Double
        Dim SMPL_PRD As Long
        Dim internalFrequency As Double = 0.00024414
        Dim factor As Double
        Dim ratio As Long

        ' A positive external frequency is returned unchanged. Otherwise bit 7 of SMPL_PRD picks a
        ' 0.00024414 or 0.007568 time base and bits 0-6 give ratio, so 0x01 yields 1 / (0.00024414
        ' * 2), about 2048.
        If externalFrequency > 0 Then
            sampleFrequency = externalFrequency
        Else
            SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFFS
            factor = (SMPL_PRD And &H80S) / 128.0#
            If factor = 1 Then internalFrequency = 0.007568
            ratio = SMPL_PRD And &H7FS
            sampleFrequency = 1.0 / (internalFrequency * (ratio + 1))
        End If

        Return sampleFrequency
    End Function

    Public Overrides Sub SetGyroScale()
    End Sub

    Public Overrides Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean)
        Dim Value As UInteger

        If Not (1 <= dio And dio <= 2) Then
            Throw New ArgumentException("DIO must be in the range 1 to 2.")
        End If

        ' Bits 0-2 of MSC_CTRL are cleared and rebuilt: bit 2 enables, bit 1 sets polarity and bit
        ' 0 holds dio - 1.
        Value = Dut.ReadUnsigned(Reg("MSC_CTRL")) And &HFFF8UI
        If Enable Then
            Value = Value Or &H4S
        End If
        If Polarity Then
            Value = Value Or &H2S
        End If
        Value = Value Or CUInt(dio - 1)
        Dut.WriteUnsigned(Reg("MSC_CTRL"), Value)
    End Sub

    Public Overrides Sub EnableExternalTrigger(ByVal enable As Boolean)
        'don't know if it uses an external trigger
    End Sub

End Class
