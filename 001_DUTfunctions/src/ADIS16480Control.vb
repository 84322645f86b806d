Imports adisInterface
Public Class ADIS16480Control
    Inherits ADiS1648xControl

    Sub New(ByVal Reg As RegMapClasses.RegMapCollection, ByVal dutCom As IDutInterface)
        MyBase.New(Reg, dutCom)
    End Sub

    Public Sub SetTare()
        ' Writes 0x80 to COMMAND, with bit 7 the only bit set.
        Dut.WriteUnsigned(Reg("COMMAND"), CUInt(2 ^ 7)) 'Tares all axis. Refer to datasheet, page 26, table 41
    End Sub

End Class
