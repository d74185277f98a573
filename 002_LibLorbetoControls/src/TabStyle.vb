' Defines TabStyle, the named tab drawing styles, with None first and therefore zero.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

#Region "Style enumeration"

Public Enum TabStyle
    None
    [Default]
    VisualStudio
    Rounded
    Angled
    Chrome
    IE8
    VS2010
End Enum

#End Region
