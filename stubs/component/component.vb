' Stand-in for component.exe, the companion program that the main menu starts: it exits at once.
Module component
    Sub Main()
    End Sub
End Module
