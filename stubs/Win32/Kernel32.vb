' Stand-in for kernel32.dll functions that the code declares.
Public Module Kernel32
End Module
