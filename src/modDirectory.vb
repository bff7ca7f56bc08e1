''' <summary>
''' Exposes the Win32 call that sets the process's current directory.
''' </summary>
Module modDirectory
    ''' <summary>
    ''' Uses the ANSI entry point; nonzero return means success.
    ''' </summary>
    Public Declare Function SetCurrentDirectory Lib "kernel32" Alias "SetCurrentDirectoryA" (ByVal lpPathName As String) As Integer
End Module
