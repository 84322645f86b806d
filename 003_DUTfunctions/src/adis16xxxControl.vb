' Drives an IMU device under test through a register map: each operation looks up a RegClass by
' label in Reg and reads or writes it through the Dut interface. Both must be supplied at
' construction and must hold the labels each method uses. The control members implement
' IEvalControlImu. The BCD helpers at the end back the calibration-date and revision reads here
' and the date writes in the derived factory class. SetGyroScale keeps the first X_GYRO_OUT scale
' it sees and rescales from it on later calls, and failures in SetGyroScale and writeCommand are
' shown in a message box rather than thrown.
Imports RegMapClasses
Imports adisInterface

''' <summary>
''' Operations a caller can run on an IMU without knowing the concrete control class;
''' adis16xxxControl supplies the base behaviour.
''' </summary>
Public Interface IEvalControlImu
    Function GetSampleRate(Optional externalFrequency As Double = 0) As Double
    Function GetProductNumber(Optional selectedProdLabel As String = "") As Integer
    Sub UpdateFlash()
    Sub SetupDataReady(dio As Integer, Enable As Boolean, Polarity As Boolean)
    Sub EnableExternalTrigger(TF As Boolean)
    Sub SetGyroScale()
    Sub ResetDut()
    Sub writeCommand(cmdKey As String)

End Interface

Public Class adis16xxxControl
    Implements IEvalControlImu

    Protected Dut As IDutInterface
    Protected Reg As RegMapCollection

    Protected flashReg As String = "COMMAND"
    ''' <summary>
    ''' Bit 3 alone, value 8, written to flashReg by UpdateFlash; the flash fields are protected so
    ''' a derived class can change the register, word or wait.
    ''' </summary>
    Protected flashWord As UInt32 = CType(2 ^ 3, UInt32)
    Protected flashDelay As Integer = 1200
    Protected resetDelay As Integer = 700
    Private _DefaultGyroScale As Double = 0
    ''' <summary>
    ''' Starts empty and is replaced only when the constructor receives a non-null collection;
    ''' writeCommand looks its keys up here.
    ''' </summary>
    Protected cmdCollection As New CommandCollection

    ' exposes the DUT object 
    Public Sub New(Reg As RegMapCollection, dutCom As IDutInterface, Optional cmdCollection As CommandCollection = Nothing)
        Dut = dutCom
        Me.Reg = Reg
        If cmdCollection IsNot Nothing Then Me.cmdCollection = cmdCollection

    End Sub

    Public Property DefaultGyroScale As Double
        Get
            Return _DefaultGyroScale
        End Get
        Set(value As Double)
            _DefaultGyroScale = value
        End Set
    End Property

    Public Overridable Sub SetGyroScale() Implements IEvalControlImu.SetGyroScale
        Try
            ' Captures the map's X scale only while the stored default is zero, so repeated calls
            ' scale from that first value instead of compounding.
            If _DefaultGyroScale = 0 Then
                DefaultGyroScale = Reg("X_GYRO_OUT").Scale

            End If


            Dim regValue As UInt32
            Dim regField As UInt32
            Dim sense_gain As Double = 1.0
            regValue = Dut.ReadUnsigned(Reg("SENS_AVG"))
            ' Takes bits 8 to 10 of SENS_AVG as a value from 0 to 7; any value other than 1, 2 or
            ' 4 leaves every scale unchanged.
            regField = CType((regValue And &H700) / 256, UInt32)
            If regField <> 4 And regField <> 2 And regField <> 1 Then
                Exit Sub

            End If

            ' Field 4 gives gain 1.0, 2 gives 0.5 and 1 gives 0.25; for example a default of 0.02
            ' with field 2 sets 0.01 on each gyro axis present.
            sense_gain = regField / 4
            Dim Sc As Double = DefaultGyroScale * sense_gain
            Reg("X_GYRO_OUT").Scale = Sc
            ' Y and Z may be missing from the map. Each failure is ignored on its own, and X has
            ' already been updated.
            Try
                Reg("Y_GYRO_OUT").Scale = Sc
            Catch ex As Exception
            End Try
            Try
                Reg("Z_GYRO_OUT").Scale = Sc
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Any other failure, such as a missing X_GYRO_OUT or SENS_AVG label or a read error,
            ' ends the method here after the message without rethrowing.
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Function GetCalDate() As Integer

        Dim regs(1) As RegClass
        regs(0) = Reg("DAY_MONTH")
        regs(1) = Reg("YEAR")
        ' Both registers go out in one batched read, and the results come back in the same order
        ' as regs.
        Dim word() As UInt32 = Dut.ReadUnsigned(regs)
        Dim day As Int32 = bcd2dec(word(0))
        Dim year As Int32 = bcd2dec(word(1))
        ' A nibble above 9 in either word makes the whole date -1.
        If day < 0 Or year < 0 Then
            Return -1
        Else
            ' Packs the two four-digit values as day*10000+year, e.g. words 0x0412 and 0x1234 give
            ' 4121234; WriteCalDate splits it back the same way.
            Return day * 100 * 100 + year

        End If
    End Function

    ' ====================================Eval Control Interface Layer/========================================================

    ''' <summary>
    ''' returns the overall sample rate that is fed into various block such as ADC, Filtering, etc 
    ''' THese blocks will have their own filters and decimation rate
    ''' </summary>
    Public Overridable Function GetSampleRate(Optional externalFrequency As Double = 0) As Double Implements IEvalControlImu.GetSampleRate
        Dim SmplPrd As Double
        Dim SampleRate As Double
        ' A positive external frequency is returned as is and the register is not read.
        If externalFrequency > 0 Then
            SampleRate = externalFrequency

        Else
            ' The upper byte of SMPL_PRD is a power-of-two exponent, e.g. 0x0300 gives 3 and
            ' 819.2/8 = 102.4.
            SmplPrd = (Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFF00&) / 256
            SampleRate = 819.2 / (2 ^ SmplPrd)

        End If

        Return SampleRate
    End Function


    ''' <summary>
    ''' Returns part number + revision in AA.BB format
    ''' </summary>
    Public Function GetRevision() As Double
        ' For example REV 0x0112 decodes to 112 and is returned as 1.12; a non-BCD nibble gives
        ' -1.
        Dim REV_RAW As Integer = bcd2dec(Dut.ReadUnsigned(Reg("REV")))

        If REV_RAW < 0 Then
            Return -1
        Else
            Return REV_RAW / 100
        End If

    End Function

    ''' <summary>
    ''' Gets the product number from the PROD_ID register.
    ''' </summary>
    Public Overridable Function GetProductNumber(Optional selectedProdLabel As String = "") As Integer Implements IEvalControlImu.GetProductNumber

        ' Returns the raw register word; selectedProdLabel is not used by this class.
        Dim prodId As Integer = CInt(Dut.ReadUnsigned(Reg("PROD_ID")))

        Return prodId

    End Function

    ''' <summary>
    ''' Writes the COMMAND register with bit 3 set to 1
    ''' </summary>
    Public Sub UpdateFlash() Implements IEvalControlImu.UpdateFlash
        Dut.WriteUnsigned(Reg(flashReg), flashWord)
        ' Blocks the calling thread for flashDelay ms after the write.
        System.Threading.Thread.Sleep(flashDelay)

    End Sub

    Public Function ReadEndurance() As UInt32
        Dim regs(1) As RegClass
        regs(0) = Reg("ENDURANCE_UPR")
        regs(1) = Reg("ENDURANCE_LWR")
        Dim Word() As UInt32 = Dut.ReadUnsigned(regs)
        ' Upper word fills bits 16 to 31, e.g. 0x0001 and 0x0002 give 65538.
        Return (Word(0) << 16) Or Word(1)
    End Function

    Public Overridable Sub SetupDataReady(dio As Integer, Enable As Boolean, Polarity As Boolean) Implements IEvalControlImu.SetupDataReady
        If 1 > dio Or dio > 2 Then
            Throw New System.ArgumentException("DIO must be in the range 1 to 2.")

        End If
        ' Keeps bits 3 to 15 of MSC_CTRL and clears the three low data-ready bits so they can be
        ' rebuilt below.
        Dim regValue As UInt32 = (Dut.ReadUnsigned(Reg("MSC_CTRL"))) And &HFFF8

        ' Setup DIO polarity and enable
        If Enable Then
            regValue = regValue Or &H4
        End If
        If Polarity Then
            regValue = regValue Or &H2
        End If
        ' Bit 0 selects the line, 0 for DIO1 and 1 for DIO2; dio 2 with both flags set gives low
        ' bits 0x7.
        regValue = regValue Or CUInt(dio - 1)

        Dut.WriteUnsigned(Reg("MSC_CTRL"), regValue)

    End Sub

    ''' <summary>
    ''' Does nothing in this class; it only has an effect where overridden.
    ''' </summary>
    Public Overridable Sub EnableExternalTrigger(enable As Boolean) Implements IEvalControlImu.EnableExternalTrigger
    End Sub

    Public Sub ResetDut() Implements IEvalControlImu.ResetDut
        ' Returns straight after the write, with no wait.
        Dut.WriteUnsigned(Reg("COMMAND"), &H80)
    End Sub

    Public Sub writeCommand(cmdKey As String) Implements IEvalControlImu.writeCommand
        Dim cmd As CommandClass = Nothing
        Try
            ' A missing key, a missing register label or a failed write all land in the catch,
            ' which shows the message and returns without rethrowing.
            cmd = cmdCollection.Item(cmdKey)
            Dim R As RegClass = Reg(cmd.RegLabel)

            Dut.WriteCommand(R, cmd)


        Catch ex As Exception
            Dim msg As String = vbCrLf & "writeCommand (" & cmdKey & ") was not executed."
            MsgBox(ex.Message & msg, MsgBoxStyle.Critical)

        End Try
    End Sub


    'Converts ADIS BCD variables back into an integer number
    'Input is register word, Output is decimal integer or -1 if error detected
    Public Function bcd2dec(ByVal word As UInt32) As Integer

        Dim i As UInt32
        Dim nib As Integer
        Dim out As Integer

        out = 0
        ' Reads the four low nibbles, least significant digit first, so 0x1234 gives 4+30+200+1000
        ' = 1234; bits above 15 are ignored.
        For i = 0 To 3
            nib = CType(word And &HF, Integer)
            If nib > 9 Then
                Return -1
            End If
            out = out + nib * CInt(10 ^ i)
            word = word >> 4
        Next

        Return out

    End Function

    'Converts decimal into ADIS BCD value
    Public Function dec2bcd(ByVal dec As Integer) As UInt16

        Dim out As UInt16
        Dim nib As UInt16
        Dim i As Integer

        out = 0
        ' Only four digits fit, so anything outside 0 to 9999 is rejected before conversion.
        If dec < 0 Or dec > 9999 Then
            Throw New System.ArgumentException("Value passed to dec2bcd out of range. Valid range is 0<=dec<=9999")

        End If

        For i = 0 To 3
            nib = Convert.ToUInt16(dec Mod 10)
            ' Places each decimal digit in its own nibble, lowest first, so 1234 becomes 0x1234.
            out = out Or (nib << (i * 4))
            dec = dec \ 10
        Next

        Return out

    End Function

    ''' <summary>
    ''' Blocks the calling thread; the derived factory class uses it around key unlocks and
    ''' hardware-configuration writes.
    ''' </summary>
    Protected Sub Delay(ms As Integer)
        System.Threading.Thread.Sleep(ms)
    End Sub

End Class
