''' <summary>
''' Exposes one serial port field that any code in the program can read or assign.
''' </summary>
Module Main
    Public USB_Port As IO.Ports.SerialPort
End Module
