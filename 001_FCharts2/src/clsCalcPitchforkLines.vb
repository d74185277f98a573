Option Strict Off
Option Explicit On

''' <summary>
''' Has no fields or methods beyond the constructor.
''' </summary>
Public Class clsCalcPitchforkLines


#Region "Implementing base class"
    Public Sub New()
        MyBase.New()
    End Sub

#End Region


End Class
