' Adds factory operations to adis16xxxControl that need the KEYCODE register written first. These
' cover comparing and writing register defaults, running and storing the checksum signature,
' writing the calibration date and switching HDWR_CNFG. The key pair is built once in the
' constructor. Factory reads call UnlockKeyCode before touching registers, and batched writes put
' the key pair at the head of the list so the unlock goes out ahead of the data in one call.
' UpdateSignature chains flash updates, a checksum run, a checksum read and a signature write in a
' fixed order.
Imports RegMapClasses
Imports adisInterface
Imports System.Text

Public Class adisFactoryCommands
    Inherits adis16xxxControl
    Dim keyPair As RegDataU32


    Public Sub New(Reg As RegMapCollection, dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)

        ' Pairs KEYCODE with its fixed unlock value once; every later unlock and batched write
        ' reuses this object.
        keyPair = New RegDataU32(Me.Reg("KEYCODE"), 10583UI)

    End Sub

    Public Function CheckDefaults(Optional displayDefaultInfo As Boolean = False) As Integer
        Dim mismatchCount As Integer = 0
        Dim word As UInt32
        Dim msg As New StringBuilder
        UnlockKeyCode()
        If displayDefaultInfo Then
            msg.AppendLine("REGISTER            EXPECTED   READ")
            msg.AppendLine()
        End If

        For Each regEntry As RegClass In Me.Reg

            ' Registers without a DefaultValue are skipped entirely, neither counted nor listed.
            If regEntry.DefaultValue IsNot Nothing Then
                word = Dut.ReadUnsigned(regEntry)

                ' Each register whose read differs from its default adds one, whether or not the
                ' table is shown.
                If word <> regEntry.DefaultValue Then
                    mismatchCount += 1

                End If

                If displayDefaultInfo Then
                    msg.Append(regEntry.Label.PadRight(32) & vbTab)
                    msg.Append(Format(regEntry.DefaultValue, "X4") & "     ")
                    msg.AppendLine(Format(word, "X4"))

                End If

            End If

        Next

        If displayDefaultInfo Then
            msg.AppendLine()
            msg.AppendLine(mismatchCount.ToString() & " mismatches.")
            MsgBox(msg.ToString)
        End If
        Return mismatchCount
    End Function

    Public Sub WriteDefaults()
        Dim Fields As New List(Of RegDataU32)
        ' The key pair goes first so the unlock reaches the device before any default in the same
        ' batched write.
        Fields.Add(keyPair)

        For Each regEntry As RegClass In Me.Reg
            If regEntry.DefaultValue IsNot Nothing Then
                ' Every mapped register with a default is included, in map order.
                Fields.Add(New RegDataU32(regEntry, CType(regEntry.DefaultValue, UInt32)))

            End If

        Next

        Dut.WriteUnsigned(Fields)
    End Sub

    Public Sub UnlockKeyCode()
        Dut.WriteUnsigned(keyPair)
    End Sub

    Public Sub UpdateSignature()
        ' Two flash updates before the checksum run and two after the signature write, each
        ' waiting flashDelay, so the sequence takes at least four flash delays plus the checksum
        ' wait.
        UpdateFlash()
        UpdateFlash()
        RunChecksum()
        Dim newSig As UInt32 = ReadChecksum()
        WriteSignature(newSig)
        UpdateFlash()
        UpdateFlash()
    End Sub


    Public Sub RunChecksum()
        'clear earlier checksum error
        Dut.ReadUnsigned(Reg("STATUS"))
        ' Starts the checksum with word 0x4 and waits 400 ms so ReadChecksum reads a finished
        ' result.
        Dut.WriteUnsigned(Reg("COMMAND"), &H4)
        System.Threading.Thread.Sleep(400)

    End Sub

    Public Function ReadChecksum() As UInt32
        Dim regs(1) As RegClass

        Me.UnlockKeyCode()
        regs(0) = Reg("CHCKSUM_UPR")
        regs(1) = Reg("CHCKSUM_LWR")

        Dim Word() As UInt32 = Dut.ReadUnsigned(regs)
        ' Upper register fills bits 16 to 31 and lower fills bits 0 to 15.
        Return (Word(0) << 16) Or Word(1)
    End Function

    Public Sub EnableMagnetometer()
        Me.UnlockKeyCode()
        Me.Delay(100)

        ' Writes, flashes and resets only when HDWR_CNFG differs from the target word, so a device
        ' already set gets just the unlock and the waits.
        Dim word As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If word <> &H8521 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8521)
            Me.UpdateFlash()
            ' Same word ResetDut writes, sent right after the flash update.
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Me.Delay(120)


    End Sub

    Public Sub DisableMagnetometer()
        Me.UnlockKeyCode()
        Me.Delay(100)

        ' Same unlock, compare, write, flash and reset sequence as EnableMagnetometer, here with
        ' target 0x8021.
        Dim word As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If word <> &H8021 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8021)
            Me.UpdateFlash()
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Me.Delay(120)


    End Sub

    Public Sub EnableBarometer()
        Me.UnlockKeyCode()
        Me.Delay(100)

        ' Same sequence and target word as EnableMagnetometer.
        Dim word As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If word <> &H8521 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8521)
            Me.UpdateFlash()
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Me.Delay(120)

    End Sub

    Public Sub DisableBarometer()
        Me.UnlockKeyCode()
        Me.Delay(100)

        ' Same sequence and target word as DisableMagnetometer.
        Dim word As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If word <> &H8021 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8021)
            Me.UpdateFlash()
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Me.Delay(120)
    End Sub

    Public Function ReadSignature() As UInt32
        Dim regs(1) As RegClass
        Me.UnlockKeyCode()
        regs(0) = Reg("SIGNATURE_UPR")
        regs(1) = Reg("SIGNATURE_LWR")
        Dim Word() As UInt32 = Dut.ReadUnsigned(regs)
        Return (Word(0) << 16) Or Word(1)
    End Function

    Public Sub WriteSignature(signature As UInt32)
        ' For example 0x12345678 splits into upper 0x1234 and lower 0x5678, the inverse of
        ' ReadSignature.
        Dim upper As UInt32 = signature >> 16
        Dim lower As UInt32 = signature And &HFFFFUI
        Dim Fields As New List(Of RegDataU32)
        Fields.Add(keyPair)
        Fields.Add(New RegDataU32(Reg("SIGNATURE_UPR"), upper))
        Fields.Add(New RegDataU32(Reg("SIGNATURE_LWR"), lower))

        Dut.WriteUnsigned(Fields)

    End Sub

    Public Sub WriteCalDate(calDate As Integer)
        Dim Fields As New List(Of RegDataU32)
        ' Splits day*10000+year as GetCalDate packs it, e.g. 4121234 gives 412 and 1234; dec2bcd
        ' throws if either part is outside 0 to 9999, which includes any negative calDate.
        Dim day As Integer = calDate \ 10000
        Dim year As Integer = calDate Mod 10000
        Fields.Add(keyPair)
        Fields.Add(New RegDataU32(Reg("DAY_MONTH"), CUInt(dec2bcd(day))))
        Fields.Add(New RegDataU32(Reg("YEAR"), CUInt(dec2bcd(year))))
        Dut.WriteUnsigned(Fields)

    End Sub

End Class
