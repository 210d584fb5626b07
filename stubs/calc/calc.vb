' Stand-in for calc.exe, the Windows calculator that Tools → Calculator starts: it exits at once.
Module calc
    Sub Main()
    End Sub
End Module
