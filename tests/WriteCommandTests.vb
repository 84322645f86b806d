' Compiled into both test projects, so each copy of adis16xxxControl runs it.
Public Class WriteCommandTests
    Private ReadOnly Reg As New RegMapCollection(OtherPartsMap)
    Private ReadOnly Dut As New StandInDut(Reg)

    <Fact>
    Public Sub WriteCommandUsesTheCollectionGivenToTheConstructor()
        Dim commands As New CommandCollection("Name,RegLabel,Value,Delay" & vbLf & "GyroBiasNull,COMMAND,0x0001,50")
        Dim control As New CommandProbe(Reg, Dut, commands)
        ' A lost collection fails here, before writeCommand would open its message box.
        Assert.Same(commands, control.Commands)
        Assert.Equal({"COMMAND <- 0x0001"}, WritesDuring(Sub() control.writeCommand("GyroBiasNull")))
    End Sub

    Private Class CommandProbe
        Inherits adis16xxxControl

        Public Sub New(ByVal Reg As RegMapCollection, ByVal dutCom As IDutInterface, ByVal commands As CommandCollection)
            MyBase.New(Reg, dutCom, commands)
        End Sub

        Public ReadOnly Property Commands As CommandCollection
            Get
                Return cmdCollection
            End Get
        End Property
    End Class
End Class
