Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals

''' <summary>
''' Evaluates a user-defined formula for each bar in a range. Results are exposed through UDI.
''' </summary>
Public Class clsCalcUDI

    Private cParser As clsParser
    Private mvarUDI() As Double


#Region "Calculating UDI methods"
    ''' <summary>
    ''' Bars outside FirstPrice to LastPrice stay zero, and an empty formula gives all zeros and
    ''' returns True. Any error returns False; a formula error (23500) is shown to the user, not logged.
    ''' </summary>
    Public Function CalcUDI(ByRef PriceData As clsPriceData, ByRef cUDI As clsUDI, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim RetVal As Boolean = False
        Dim CalcName As String = ""
        Try
            Dim PriceRecords As Integer = PriceData.Close.Length
            ' Sized to the number of closes, so LastPrice must be below Close.Length.
            ReDim mvarUDI(PriceRecords - 1)
            cParser.SetFormula(cUDI.Text)
            CalcName = " in " & cUDI.Name
            ' Clears parser variables so a previous formula or run does not affect this one.
            cParser.ResetVariables()

            'Must be an Int because we may be calculating the last bar only
            Dim UDI As Double
            If cUDI.Text <> "" Then
                For Price As Integer = FirstPrice To LastPrice
                    UDI = CDbl(cParser.Evaluate(PriceData, Price))
                    mvarUDI(Price) = UDI
                Next
            End If
            RetVal = True
        Catch Ex As Exception
            If Err.Number = 23500 Then
                MsgBox(Err.Description & CalcName)
            Else
                cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
            End If
        End Try

        Return RetVal

    End Function
#End Region

#Region "Public methods and Properties, Implementing base class"
    Public Sub New(ByVal Description As String)
        cParser = New clsParser(Description)
    End Sub

    Public ReadOnly Property UDI() As Double()
        Get
            Return mvarUDI
        End Get
    End Property
#End Region


End Class
