' Base for several device classes, adding an external trigger switch kept in bit 0 of SMPL_PRD.
Imports adisInterface
Imports RegMapClasses
Public Class adis1644xControl
    Inherits adis16xxxControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom, Nothing)
        Dut = dutCom
        Me.Reg = Reg
    End Sub

    Public Overrides Sub EnableExternalTrigger(ByVal enable As Boolean)
        Dim Value As UInteger
        'setup external trigger mode
        '1 = disabled
        '0 = enabled
        Value = Dut.ReadUnsigned(Reg("SMPL_PRD")) And &HFFEUI
        If enable Then

        Else
            Value = Value Or &H1S
        End If
        Dut.WriteUnsigned(Reg("SMPL_PRD"), Value)
    End Sub

    End Class
