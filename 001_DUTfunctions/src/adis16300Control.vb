' Computes the sample rate from SMPL_PRD and sets the gyro output scale from a code in SENS_AVG.
' SetGyroScale changes only the Scale of the X_GYRO_OUT entry in the register map.
Imports adisInterface
Public Class adis16300Control
    Inherits adis1644xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Dim sampleFrequency As Double
        Dim SMPL_PRD As Long = 0L
        Dim ratio As Long = 0L
        Dim ratioRate As Long = 0L
        Dim internalFrequency As Single = 0.00061035!

        If externalFrequency > 0 Then
            sampleFrequency = externalFrequency
        Else
            ' SMPL_PRD is not masked to 8 bits, but only bits 0-7 reach the result. Bit 7 switches
            ' the time base to 0.018921 and bits 0-6 give ratio, so 0x01 yields 1 / (0.00061035 *
            ' 2), about 819.2.
            SMPL_PRD = Dut.ReadUnsigned(Reg("SMPL_PRD"))
            ratio = SMPL_PRD And &H7FS
            ratioRate = CInt((SMPL_PRD And &H80S) / 128)
            If ratioRate = 1 Then internalFrequency = 0.018921
            sampleFrequency = 1.0! / (internalFrequency * (ratio + 1))
        End If

        Return sampleFrequency
    End Function

    Public Overrides Sub SetGyroScale()
        ' The 0.05 start value is what an unrecognised code leaves in place.
        Dim gyroScale As Single = 0.05! ' = NODATA
        Dim gScaleCode As UInteger
        Dim Value As UInteger
        Dim ErrorText As String

        Value = Dut.ReadUnsigned(Reg("SENS_AVG"))
        ' Only a single set bit among bits 8-10 matches a case. Zero or several set bits fall to
        ' Case Else, which shows a modal message box and keeps 0.05.
        gScaleCode = Value And &H700US

        'NOTE: This variable isn't named consistently due to the 
        'name changes in the data specification for some older
        'devices.
        Select Case gScaleCode
            Case &H400S
                gyroScale = 0.05!
            Case &H200S
                gyroScale = 0.025!
            Case &H100S
                gyroScale = 0.0125!
            Case Else
                ErrorText = "Error: invalid data " + vbCrLf
                ErrorText = ErrorText + "variable = gScaleCode = 0x" + gScaleCode.ToString("X4") + vbCrLf
                ErrorText = ErrorText + "subroutine: SetGyroScale." + vbCrLf
                ErrorText = ErrorText + "module: adis16300Commands.vb" + vbCrLf
                ErrorText = ErrorText + "Setting the gyro scale to 0.05 deg/sec." + vbCrLf
                MsgBox(ErrorText)
        End Select
        Reg("X_GYRO_OUT").Scale = gyroScale
    End Sub

End Class
