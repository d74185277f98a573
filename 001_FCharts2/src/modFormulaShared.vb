' Creates the program-wide formula and clsUDIs collections once for shared use.
Option Explicit On

Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.Strings
Imports LibLorbetoWin.App

Public Module modFormulaShared

    Public FormulaDB As New clsFormulae
    Public UDIDB As New clsUDIs

End Module
