' Gives fixed or empty results for this device: data-ready setup and gyro scale do nothing and the
' sample rate is always 1. The constructor also stores the given command collection in
' cmdCollection.
Imports adisInterface
Public Class adis1622xControl
    Inherits adis16xxxControl

    Public Sub New(ByVal Reg As RegMapClasses.RegMapCollection, _
                   ByVal dutCom As IDutInterface, ByVal cmdCollection As RegMapClasses.CommandCollection)
        MyBase.New(Reg, dutCom, Nothing)
        Dut = dutCom
        Me.Reg = Reg
        Me.cmdCollection = cmdCollection
    End Sub

    Public Overrides Sub SetupDataReady(ByVal dio As Integer, ByVal Enable As Boolean, ByVal Polarity As Boolean)

    End Sub

    Public Overrides Sub SetGyroScale()

    End Sub

    Public Overrides Function GetSampleRate(Optional ByVal externalFrequency As Double = 0) As Double
        Return 1
    End Function

End Class
