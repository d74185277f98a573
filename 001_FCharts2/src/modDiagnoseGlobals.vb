Option Explicit On

Imports System.Reflection.Assembly
Imports System.Runtime.InteropServices.Marshal
Imports System.Reflection

''' <summary>
''' Module members are shared, so callers can use this property without naming the module.
''' </summary>
Public Module modDiagnoseGlobals

    ''' <summary>
    ''' Read-only, so callers can read this value but never assign it.
    ''' </summary>
    Public ReadOnly Property FChartsMD5() As Long
        Get
        End Get
    End Property

End Module
