' Stand-in for the outside register-map library: registers and commands read from CSV text.

Namespace RegMapClasses

    Public Class RegClass
        Public Property Label As String
        Public Property Scale As Double = 1
        Public Property DefaultValue As UInt32?
    End Class

    ''' <summary>
    ''' Registers keyed by Label, in file order. The text is CSV with one header line, then
    ''' Label,DefaultValue,Scale a line; a blank default means none and a blank scale means 1.
    ''' </summary>
    Public Class RegMapCollection
        Inherits KeyedCollection(Of String, RegClass)

        Public Sub New(ByVal csvText As String)
            For Each fields As String() In CsvRows(csvText)
                Dim r As New RegClass With {.Label = fields(0)}
                If fields(1) <> "" Then r.DefaultValue = ParseWord(fields(1))
                If fields(2) <> "" Then r.Scale = Double.Parse(fields(2), Globalization.CultureInfo.InvariantCulture)
                Add(r)
            Next
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As RegClass) As String
            Return item.Label
        End Function
    End Class

    Public Class CommandClass
        Public Property Name As String
        Public Property RegLabel As String
        Public Property Value As UInt32
        Public Property Delay As Integer
    End Class

    ''' <summary>
    ''' Commands keyed by Name, from CSV text with one header line, then Name,RegLabel,Value,Delay
    ''' a line. Delay is in ms.
    ''' </summary>
    Public Class CommandCollection
        Inherits KeyedCollection(Of String, CommandClass)

        Public Sub New()
        End Sub

        Public Sub New(ByVal csvText As String)
            For Each fields As String() In CsvRows(csvText)
                Add(New CommandClass With {.Name = fields(0), .RegLabel = fields(1), .Value = ParseWord(fields(2)), .Delay = CInt(fields(3))})
            Next
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As CommandClass) As String
            Return item.Name
        End Function
    End Class

    Public Class RegDataU32
        Public ReadOnly Reg As RegClass
        Public ReadOnly Value As UInt32

        Public Sub New(ByVal reg As RegClass, ByVal value As UInt32)
            Me.Reg = reg
            Me.Value = value
        End Sub
    End Class

    Friend Module CsvText
        ''' <summary>
        ''' The fields of every non-blank line after the header, trimmed.
        ''' </summary>
        Friend Iterator Function CsvRows(ByVal text As String) As IEnumerable(Of String())
            Dim lines() As String = text.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            For i As Integer = 1 To lines.Length - 1
                If lines(i).Trim() <> "" Then
                    Yield Array.ConvertAll(lines(i).Split(","c), Function(f) f.Trim())
                End If
            Next
        End Function

        ''' <summary>
        ''' Hex as 0x..., else decimal; a negative decimal becomes its 16-bit two's complement.
        ''' </summary>
        Friend Function ParseWord(ByVal text As String) As UInt32
            If text.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then
                Return Convert.ToUInt32(text.Substring(2), 16)
            End If
            Dim n As Long = CLng(text)
            If n < 0 Then n = n And &HFFFF
            Return CUInt(n)
        End Function
    End Module

End Namespace
