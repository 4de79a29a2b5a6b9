Public Class connectForm
    ' The port chooser behind Connect: mainRovR.OpenSerialPort fills ddPort, shows it and opens the
    ' port named in ddPort when it closes with OK.
End Class
