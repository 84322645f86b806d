' Stand-in for the outside device-interface library: the link to the sensor on its evaluation
' board. StandInDut replaces the board with a plain register memory.

Namespace adisInterface

    Public Interface IDutInterface
        Function ReadUnsigned(ByVal reg As RegClass) As UInt32
        Function ReadUnsigned(ByVal regs As IEnumerable(Of RegClass)) As UInt32()
        Sub WriteUnsigned(ByVal reg As RegClass, ByVal value As UInt32)
        Sub WriteUnsigned(ByVal data As RegDataU32)
        Sub WriteUnsigned(ByVal dataList As IEnumerable(Of RegDataU32))
        Sub WriteCommand(ByVal reg As RegClass, ByVal command As CommandClass)
    End Interface

    ''' <summary>
    ''' Register memory keyed by label. Each register starts at its DefaultValue, else 0, or at
    ''' the values that the file named by DUT_REGISTERS gives (LABEL=value a line; a list
    ''' LABEL=v1,v2,... is returned one value a read, cycling, until a write replaces it).
    ''' Writes are printed as "LABEL &lt;- 0xVVVV".
    ''' </summary>
    Public Class StandInDut
        Implements IDutInterface

        Private ReadOnly values As New Dictionary(Of String, UInt32())
        Private ReadOnly nextRead As New Dictionary(Of String, Integer)

        Public Sub New(ByVal regMap As RegMapCollection)
            For Each r As RegClass In regMap
                values(r.Label) = {If(r.DefaultValue, 0UI)}
            Next
            Dim startFile As String = Environment.GetEnvironmentVariable("DUT_REGISTERS")
            If String.IsNullOrEmpty(startFile) Then Return
            For Each line As String In IO.File.ReadAllLines(startFile)
                Dim parts() As String = line.Split("="c)
                If parts.Length = 2 Then
                    values(parts(0).Trim()) = Array.ConvertAll(parts(1).Split(","c), Function(v) ParseWord(v.Trim()))
                End If
            Next
        End Sub

        Public Function ReadUnsigned(ByVal reg As RegClass) As UInt32 Implements IDutInterface.ReadUnsigned
            Dim stored() As UInt32 = values(reg.Label)
            Dim i As Integer = 0
            nextRead.TryGetValue(reg.Label, i)
            nextRead(reg.Label) = (i + 1) Mod stored.Length
            Return stored(i)
        End Function

        Public Function ReadUnsigned(ByVal regs As IEnumerable(Of RegClass)) As UInt32() Implements IDutInterface.ReadUnsigned
            Return regs.Select(Function(r) ReadUnsigned(r)).ToArray()
        End Function

        Public Sub WriteUnsigned(ByVal reg As RegClass, ByVal value As UInt32) Implements IDutInterface.WriteUnsigned
            values(reg.Label) = {value}
            nextRead(reg.Label) = 0
            Console.WriteLine(reg.Label & " <- 0x" & value.ToString("X4"))
        End Sub

        Public Sub WriteUnsigned(ByVal data As RegDataU32) Implements IDutInterface.WriteUnsigned
            WriteUnsigned(data.Reg, data.Value)
        End Sub

        Public Sub WriteUnsigned(ByVal dataList As IEnumerable(Of RegDataU32)) Implements IDutInterface.WriteUnsigned
            For Each data As RegDataU32 In dataList
                WriteUnsigned(data)
            Next
        End Sub

        Public Sub WriteCommand(ByVal reg As RegClass, ByVal command As CommandClass) Implements IDutInterface.WriteCommand
            WriteUnsigned(reg, command.Value)
        End Sub
    End Class

End Namespace
