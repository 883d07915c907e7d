' Stand-in for calc.exe, the host's calculator that the main window's toolbar (Calculadora) starts:
' it hands on to the X calculator (xcalc, Debian's x11-apps), its window titled Calculadora.
Module Calculadora

    Sub Main()
        System.Diagnostics.Process.Start("xcalc", "-title Calculadora")
    End Sub

End Module
