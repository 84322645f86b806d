''' <summary>
''' The register map and the link to the DUT that every window shares. FormMain sets both on Load.
''' </summary>
Public Module DutModule
    Public Dut As IDutInterface
    Public Reg As RegMapCollection
End Module
