Namespace Globals
    ''' <summary>
    ''' The library's global namespace, imported by the programs. The global objects themselves
    ''' (cLog, cSettings, cFile ...) live in LibLorbetoWin.Globals.modGlobals.
    ''' </summary>
    Public Module modLibGlobals
    End Module
End Namespace
