' Reads a sensor's identity through ADIS16480Control, then writes a calibration date and a
' signature through adisFactoryCommands and reads them back. The device is the stand-in from
' stubs/; DUT_REGISTERS can give it start values.
Module Program

    Sub Main()
        Dim Reg As New RegMapCollection(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RegDataFile_16480.csv")))
        Dim Dut As New StandInDut(Reg)
        Dim imu As New DUTfunctions.ADIS16480Control(Reg, Dut)
        Dim factory As New DUTfunctions.adisFactoryCommands(Reg, Dut)

        Console.WriteLine("Product:      " & imu.GetProductNumber())
        Console.WriteLine("Revision:     " & imu.GetRevision())
        Console.WriteLine("Cal. date:    " & imu.GetCalDate())
        Console.WriteLine("Endurance:    " & imu.ReadEndurance())
        Console.WriteLine("Sample rate:  " & imu.GetSampleRate() & " Hz")

        factory.WriteCalDate(12152026)
        factory.WriteSignature(&H12345678UI)
        Console.WriteLine("Cal. date read back:  " & imu.GetCalDate())
        Console.WriteLine("Signature read back:  0x" & factory.ReadSignature().ToString("X8"))
    End Sub

End Module
