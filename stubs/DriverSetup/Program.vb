' STAND-IN (stubs/DriverSetup): not part of the program. Stands in for the USB driver installers that
' the Communication menu starts (ProUSBDriver\VCP_V1.3.1_Setup_x64.exe, ProUSBDriver\VCP_V1.3.1_Setup.exe,
' IIIUSBDriver\CDM21228_Setup.exe); the program's build copies it under those names. It says so and ends.

Module Program
    Function Main() As Integer
        Dim name As String = Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)
        Console.WriteLine("Stand-in for the USB driver installer " & name & ": no driver is installed.")
        Return 0
    End Function
End Module
