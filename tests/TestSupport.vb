Imports System.Reflection

' The stand-in's console lines are captured, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestSupport
    ''' <summary>
    ''' One small map that holds every register the other part classes read or write.
    ''' </summary>
    Public Const OtherPartsMap As String =
        "Label,DefaultValue,Scale" & vbLf & "SMPL_PRD,," & vbLf & "DECI_RATE,," & vbLf & "AVG_CNT,," & vbLf &
        "DECIMATE,," & vbLf & "DEC_RATE,," & vbLf & "MSC_CTRL,," & vbLf & "DIO_CTRL,," & vbLf & "FNCTIO_CTRL,," & vbLf &
        "SENS_AVG,," & vbLf & "COMMAND,," & vbLf & "X_GYRO_OUT,,0.05" & vbLf & "Y_GYRO_OUT,,0.05" & vbLf & "Z_GYRO_OUT,,0.05"

    Public Function Map16480() As RegMapCollection
        Return New RegMapCollection(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RegDataFile_16480.csv")))
    End Function

    ''' <summary>
    ''' Runs the action and returns the write lines that the device stand-in printed, in order.
    ''' </summary>
    Public Function WritesDuring(ByVal action As Action) As String()
        Dim saved As TextWriter = Console.Out
        Dim captured As New StringWriter
        Console.SetOut(captured)
        Try
            action()
        Finally
            Console.SetOut(saved)
        End Try
        Return captured.ToString().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Public Sub CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub
End Module
