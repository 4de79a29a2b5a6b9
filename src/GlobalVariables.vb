' Shares one public, writable integer setting, starting at 38400, across the program.
Option Explicit On
Option Strict Off

Module GlobalVariables

    Public SURbaud As Integer = 38400

End Module
