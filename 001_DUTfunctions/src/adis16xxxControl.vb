' Controls an ADIS16xxx-style IMU through an IDutInterface link and a register map looked up by
' label. Each method reads or writes named registers through Dut, converting raw words into
' scales, rates, BCD numbers or combined 32-bit values. The protected fields (flash register,
' flash word, delays, command collection) let subclasses such as factory tooling reuse the same
' flash and command flow with different settings. SetGyroScale relies on DefaultGyroScale being
' captured once, so repeated calls scale from the original value rather than compounding.
Imports adisInterface
Imports RegMapClasses

Public Interface IEvalControlImu

    Function GetSampleRate(Optional ByVal externalFrequency As Double = Nothing) As Double
    Function GetProductNumber(Optional ByVal selectedProdLabel As String = "") As Integer
    Sub UpdateFlash()
    Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean)
    Sub EnableExternalTrigger(ByVal TF As Boolean)
    Sub SetGyroScale()
    Sub ResetDut()
    Sub writeCommand(ByVal cmdKey As String)
End Interface

Public Class adis16xxxControl
    Implements IEvalControlImu
    Protected Dut As IDutInterface
    Protected Reg As RegMapCollection
    Protected flashReg As String = "COMMAND"
    Protected flashWord As UInt32 = 8
    Protected flashDelay As Integer = 1200
    Protected resetDelay As Integer = 700
    Private _DefaultGyroScale As Double = 0
    Protected cmdCollection As New CommandCollection

    ''' <summary>
    ''' A supplied command collection replaces the default empty one; passing Nothing keeps the
    ''' empty collection.
    ''' </summary>
    Public Sub New(ByVal Reg As RegMapCollection, ByVal dutCom As IDutInterface, Optional ByVal cmdCollection As CommandCollection = Nothing)
        Dut = dutCom
        Me.Reg = Reg
        If cmdCollection IsNot Nothing Then Me.cmdCollection = cmdCollection
    End Sub

    Public Property DefaultGyroScale() As Double
        Get
            Return _DefaultGyroScale
        End Get
        Set(ByVal Value As Double)
            _DefaultGyroScale = Value
        End Set
    End Property

    Public Overridable Sub SetGyroScale() Implements IEvalControlImu.SetGyroScale
        Dim sens As Double
        Dim avgCnt As UInt32
        Dim ErrMsg As Exception
        Try
            ' The first call captures the map's X gyro scale as the base, so later calls multiply
            ' the original scale and not an already scaled one.
            If _DefaultGyroScale = 0 Then
                DefaultGyroScale = Reg("X_GYRO_OUT").Scale
            End If
            sens = 1
            avgCnt = Dut.ReadUnsigned(Reg("SENS_AVG"))
            ' Masks bits 8-10 and shifts them down, for example 0x0402 gives 1024/256 = 4.
            Dim AVG_BIT As UInt32 = ((avgCnt And 1792) / 256)
            ' Any other field value leaves all gyro scales unchanged.
            If Not (AVG_BIT = 4 Or AVG_BIT = 2 Or AVG_BIT = 1) Then Exit Sub
            ' Maps 4, 2 and 1 to factors 1, 0.5 and 0.25 of the default scale.
            sens = (AVG_BIT / 4)


            Dim newGyroScale As Double
            newGyroScale = DefaultGyroScale * sens
            Reg("X_GYRO_OUT").Scale = newGyroScale
            ' Y and Z writes are guarded separately so a missing axis register does not stop the
            ' rest.
            Try
                Reg("Y_GYRO_OUT").Scale = newGyroScale
            Catch
            End Try
            Try
                Reg("Z_GYRO_OUT").Scale = newGyroScale
            Catch
                'ignore non-existant register on single axis product
            End Try

        Catch ErrMsg
            MsgBox(ErrMsg.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns day*10000 + year from two BCD registers, for example 0x0512 and 0x0007 give 5120007,
    ''' or -1 if either holds a non-decimal digit.
    ''' </summary>
    Public Function GetCalDate() As Integer

        Dim listOfRegs() As RegClass = {Reg("DAY_MONTH"), Reg("YEAR")}
        Dim values() As UInt32 = Dut.ReadUnsigned(listOfRegs)
        Dim day As Integer = bcd2dec(values(0))
        Dim year As Integer = bcd2dec(values(1))
        If (day < 0 Or year < 0) Then
            Return -1
        Else
            Return day * 10000 + year
        End If
    End Function

    ''' <summary>
    ''' An omitted frequency defaults to 0, which falls through to reading the device rate.
    ''' </summary>
    Public Overridable Function GetSampleRate(Optional ByVal externalFrequency As Double = Nothing) As Double Implements IEvalControlImu.GetSampleRate
        Dim Exp As Double
        Dim SampleRate As Double
        If externalFrequency > 0 Then
            SampleRate = externalFrequency
        Else
            ' The high byte of SMPL_PRD is a power-of-two divisor, for example 2 gives 819.2 / 4 =
            ' 204.8.
            Exp = (Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFF00) / 256
            SampleRate = 819.2 / (2 ^ Exp)
        End If
        Return (SampleRate)
    End Function

    ''' <summary>
    ''' Reads REV as BCD and scales by 100, so 0x0105 gives 1.05; returns -1.0 on an invalid digit.
    ''' </summary>
    Public Function GetRevision() As Double
        Dim i As Integer = bcd2dec(Dut.ReadUnsigned(Reg("REV")))
        If (i < 0) Then
            Return (-1.0)
        Else
            Return (i / 100)
        End If
    End Function

    Public Overridable Function GetProductNumber(Optional ByVal selectedProdLabel As String = "") As Integer Implements IEvalControlImu.GetProductNumber
        Dim i As Integer
        i = Dut.ReadUnsigned(Reg("PROD_ID"))
        Return (i)

    End Function

    ''' <summary>
    ''' Blocks the calling thread for flashDelay ms after the write.
    ''' </summary>
    Public Sub UpdateFlash() Implements IEvalControlImu.UpdateFlash
        Dut.WriteUnsigned(Reg(flashReg), flashWord)
        Threading.Thread.Sleep(flashDelay)
    End Sub

    ''' <summary>
    ''' Both halves are read in one batched call; upper 1 and lower 2 give 65538.
    ''' </summary>
    Public Function ReadEndurance() As UInt32
        Dim listOfRegs() As RegClass = {Reg("ENDURANCE_UPR"), Reg("ENDURANCE_LWR")}
        Dim values() As UInt32 = Dut.ReadUnsigned(listOfRegs)
        Return (values(0) << 16) Or values(1)
    End Function

    ''' <summary>
    ''' Clears the low three MSC_CTRL bits and rebuilds them: bit 2 enable, bit 1 polarity, bit 0
    ''' the line (0 for DIO1, 1 for DIO2); dio 2 with both flags true sets 0b111.
    ''' </summary>
    Public Overridable Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean) Implements IEvalControlImu.SetupDataReady
        'Dio must be setting 1 or 2, corresponding to DIO1 or DIO2
        If (dio < 1 Or dio > 2) Then Throw New ArgumentException("DIO must be in the range 1 to 2.")
        'read current configuration
        Dim newMscCntrlBits As UInt32 = Dut.ReadUnsigned(Reg("MSC_CTRL")) And &HFFF8

        If Enable Then newMscCntrlBits = newMscCntrlBits Or &H4
        If Polarity Then newMscCntrlBits = newMscCntrlBits Or &H2

        newMscCntrlBits = newMscCntrlBits Or CUInt(dio - 1)
        Dut.WriteUnsigned(Reg("MSC_CTRL"), newMscCntrlBits)
    End Sub
    Public Overridable Sub EnableExternalTrigger(ByVal enable As Boolean) Implements IEvalControlImu.EnableExternalTrigger
        'unimplemented for most machine
    End Sub

    Public Sub ResetDut() Implements IEvalControlImu.ResetDut
        Dut.WriteUnsigned(Reg("COMMAND"), &H80)
    End Sub


    ''' <summary>
    ''' A missing command key, a missing register label or a failed write is reported in a critical
    ''' message box and not rethrown.
    ''' </summary>
    Public Sub writeCommand(ByVal cmdKey As String) Implements IEvalControlImu.writeCommand
        Dim cmdClass As CommandClass = Nothing
        Try
            cmdClass = cmdCollection.Item(cmdKey)
            Dim cmdReg As RegClass = Me.Reg.Item(cmdClass.RegLabel)

            Dut.WriteCommand(cmdReg, cmdClass)

        Catch ex As Exception
            Dim message As String = vbCrLf & "writeCommand (" & cmdKey & ") was not executed."
            MsgBox(ex.Message & message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the low four nibbles, least significant first; 0x1234 gives 4 + 30 + 200 + 1000 =
    ''' 1234, and bits above 16 are ignored.
    ''' </summary>
    Public Function bcd2dec(ByVal word As UInt32) As Integer
        Dim decVal As Integer
        Dim bVal As Integer

        decVal = 0
        For decPwr As UInt32 = 0 To 3
            bVal = (word And &HF)
            If bVal > 9 Then Return (-1)
            decVal = decVal + (bVal * CInt(10 ^ decPwr))
            word = word >> 4
        Next
        Return (decVal)
    End Function

    ''' <summary>
    ''' Packs each decimal digit into a nibble, lowest first, so 1234 gives 0x1234; the mask keeps
    ''' shifts at 0, 4, 8 and 12.
    ''' </summary>
    Public Function dec2bcd(ByVal dec As Integer) As UInt16
        Dim word As UInt16
        Dim bVal As UInt16
        word = 0
        If (dec < 0 Or dec > 9999) Then Throw New ArgumentException("Value passed to dec2bcd out of range. Valid range is 0<=dec<=9999")

        For k As Integer = 0 To 3
            bVal = Convert.ToUInt16(dec Mod 10)
            word = word Or (bVal << ((k * 4) And &HF))
            dec = dec \ 10
        Next
        Return (word)
    End Function
    Protected Sub Delay(ByVal ms As Integer)
        System.Threading.Thread.Sleep(ms)
    End Sub

End Class
