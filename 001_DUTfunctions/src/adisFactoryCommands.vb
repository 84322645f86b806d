' Adds factory operations to the IMU control class: default checks, default writes, checksum and
' signature handling, calibration date writes and hardware configuration switches. Each protected
' step first writes keyPair, a fixed value for the KEYCODE register, either alone through
' UnlockKeyCode or as the first entry of a batched write list. UpdateSignature chains the pieces
' in order: flash, run checksum, read it, store it as the signature, flash again.
Imports adisInterface
Imports RegMapClasses
Imports System.Text


Public Class adisFactoryCommands
    Inherits adis16xxxControl
    Private keyPair As RegDataU32
    Public Sub New(ByVal Reg As RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
        ' Built once so every unlock and batched write reuses the same register-value pair.
        keyPair = New RegDataU32(Me.Reg("KEYCODE"), &H2957)
    End Sub

    ''' <summary>
    ''' Only registers with a DefaultValue are compared; the return value counts mismatches, and the
    ''' optional message box lists expected and read values in hex.
    ''' </summary>
    Public Function CheckDefaults(Optional ByVal displayDefaultInfo As Boolean = False) As Integer
        Dim errorCount As Integer = 0
        Dim info As New StringBuilder

        ' Unlocks before reading so registers that need the key read back correctly.
        UnlockKeyCode()
        Dim readValue As UInt32
        If displayDefaultInfo Then
            info.AppendLine("REGISTER            EXPECTED   READ")
            info.AppendLine()
        End If

        For Each regItem As RegMapClasses.RegClass In Me.Reg
            If regItem.DefaultValue IsNot Nothing Then
                readValue = Dut.ReadUnsigned(regItem)
                If readValue <> regItem.DefaultValue Then errorCount += 1
                If displayDefaultInfo Then
                    info.Append(regItem.Label.PadRight(32) & vbTab)
                    info.Append(Format(regItem.DefaultValue, "X4") & "     ")
                    info.AppendLine(Format(readValue, "X4"))
                End If
            End If
        Next

        If displayDefaultInfo Then
            info.AppendLine()
            info.AppendLine(errorCount.ToString & " mismatches.")
            MsgBox(info.ToString)
        End If
        Return (errorCount)
    End Function

    ''' <summary>
    ''' The key pair goes first in the list so the device is unlocked before any default is written
    ''' in the same batch.
    ''' </summary>
    Public Sub WriteDefaults()
        Dim defaultsList As New List(Of RegDataU32)


        defaultsList.Add(keyPair)
        For Each regItem As RegClass In Me.Reg
            If regItem.DefaultValue IsNot Nothing Then
                defaultsList.Add(New RegDataU32(regItem, CType(regItem.DefaultValue, UInt32)))
            End If
        Next
        Dut.WriteUnsigned(defaultsList)

    End Sub

    Public Sub UnlockKeyCode()
        Dut.WriteUnsigned(Me.keyPair)
    End Sub

    Public Sub UpdateSignature()
        'support for units with possible reserved flash settings
        UpdateFlash()
        UpdateFlash()
        ' The checksum must be computed before it is read back and stored as the signature.
        RunChecksum()
        Dim sig As UInt32 = ReadChecksum()
        WriteSignature(sig)
        'support for units with possible reserved flash settings
        UpdateFlash()
        UpdateFlash()
    End Sub

    ''' <summary>
    ''' STATUS is read before the checksum command is sent, then the method waits 400 ms for the
    ''' device to finish.
    ''' </summary>
    Public Sub RunChecksum()
        Dut.ReadUnsigned(Reg("STATUS"))
        Dut.WriteUnsigned(Reg("COMMAND"), &H4)
        Threading.Thread.Sleep(400)
    End Sub

    Public Function ReadChecksum() As UInt32
        Dim regs() As RegClass
        Dim values() As UInt32
        UnlockKeyCode()
        regs = {Me.Reg("CHCKSUM_UPR"), Me.Reg("CHCKSUM_LWR")}
        values = Dut.ReadUnsigned(regs)
        Return (values(0) << 16) Or values(1)
    End Function

    ''' <summary>
    ''' HDWR_CNFG is rewritten, flashed and the device reset only when the read value differs, so
    ''' calling it again with the value already set skips flash wear; the trailing 120 ms wait gives
    ''' the device time after a reset.
    ''' </summary>
    Public Sub EnableMagnetometer()
        UnlockKeyCode()
        Delay(100)
        Dim data As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If data <> &H8521 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8521)
            UpdateFlash()
            'reset dut
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Delay(120)
    End Sub
    Public Sub DisableMagnetometer()
        UnlockKeyCode()
        Delay(100)
        Dim data As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If data <> &H8021 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8021)
            UpdateFlash()
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Delay(120)
    End Sub

    ''' <summary>
    ''' Writes the same HDWR_CNFG value as EnableMagnetometer, and DisableBarometer matches
    ''' DisableMagnetometer.
    ''' </summary>
    Public Sub EnableBarometer()
        UnlockKeyCode()
        Delay(100)
        Dim data As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If data <> &H8521 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8521)
            UpdateFlash()
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Delay(120)
    End Sub
    Public Sub DisableBarometer()
        UnlockKeyCode()
        Delay(100)
        Dim data As UInt32 = Dut.ReadUnsigned(Reg("HDWR_CNFG"))
        If data <> &H8021 Then
            Dut.WriteUnsigned(Reg("HDWR_CNFG"), &H8021)
            UpdateFlash()
            Dut.WriteUnsigned(Reg("COMMAND"), &H80)
        End If
        Delay(120)
    End Sub


    Public Function ReadSignature() As UInt32
        Dim regs() As RegClass
        Dim values() As UInt32
        UnlockKeyCode()
        regs = {Me.Reg("SIGNATURE_UPR"), Me.Reg("SIGNATURE_LWR")}
        values = Dut.ReadUnsigned(regs)
        Return (values(0) << 16) Or values(1)
    End Function

    ''' <summary>
    ''' Splits the 32-bit signature into upper and lower 16-bit halves and sends them with the key
    ''' in one batch.
    ''' </summary>
    Public Sub WriteSignature(ByVal signature As UInt32)
        Dim upr As UInt16 = signature >> 16
        Dim lwr As UInt16 = signature And &HFFFF
        Dim regList As New List(Of RegDataU32)

        regList.Add(keyPair)
        regList.Add(New RegDataU32(Reg("SIGNATURE_UPR"), upr))
        regList.Add(New RegDataU32(Reg("SIGNATURE_LWR"), lwr))
        Dut.WriteUnsigned(regList)
    End Sub

    ''' <summary>
    ''' Inverse of GetCalDate: 5120007 splits into 512 and 7; dec2bcd throws if either part exceeds
    ''' 9999 or is negative.
    ''' </summary>
    Public Sub WriteCalDate(ByVal calDate As Integer)
        Dim regList As New List(Of RegDataU32)
        Dim day As Integer = calDate \ 10000
        Dim year As Integer = calDate Mod 10000
        regList.Add(keyPair)
        regList.Add(New RegDataU32(Reg("DAY_MONTH"), dec2bcd(day)))
        regList.Add(New RegDataU32(Reg("YEAR"), dec2bcd(year)))
        Dut.WriteUnsigned(regList)
    End Sub




End Class
