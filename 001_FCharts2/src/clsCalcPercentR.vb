' Computes %R, from -100 to 0, and a copy shifted to 0 to 100 for each record in a range. Calc
' keeps the last PCRPeriod highs and lows in two ring buffers and compares the current close with
' that window's extremes. It writes the results into arrays that PCR, PCRR and Value1 return after
' the call.
Imports LibLorbetoWin.Globals

Public Class clsCalcPercentR
    Implements Indicator
    Public Function Calc(ByRef Closes() As Double, ByRef Lows() As Double,
            ByRef Highs() As Double, ByVal PCRPeriod As Integer,
            ByVal FirstRecord As Integer, ByVal LastRecord As Integer) As Boolean
        Dim lNumRecords As Integer
        Dim lRecord As Integer
        Dim dTmpClose As Double
        Dim dTmpHigh As Double
        Dim dTmpLow As Double
        Dim lPRBuffer As Integer
        Dim lBufferPosition As Integer
        Dim dLowestLows() As Double
        Dim dHighestHighs() As Double
        Dim lBuffer As Integer
        Dim dTmpPercentR As Double
        Try
            FirstRecord = FirstPriceRequired(FirstRecord, New Integer() {PCRPeriod})
            ReDim mvarPCR(Closes.Length - 1)
            ReDim mvarPCRR(Closes.Length - 1)
            ' ReDim makes PCRPeriod + 1 slots, but the position wraps at PCRPeriod, so only the
            ' first PCRPeriod slots act as the window.
            ReDim dLowestLows(PCRPeriod)
            ReDim dHighestHighs(PCRPeriod)
            lNumRecords = Closes.Length
            lPRBuffer = 0
            lBufferPosition = 0

            mvarPCR(FirstRecord) = -50
            mvarPCRR(FirstRecord) = 50

            For lRecord = FirstRecord To LastRecord
                dTmpClose = Closes(lRecord)
                ' Seeding high and low with the close keeps the close inside the range.
                dTmpLow = dTmpClose
                dTmpHigh = dTmpClose
                dLowestLows(lBufferPosition) = Lows(lRecord)
                dHighestHighs(lBufferPosition) = Highs(lRecord)
                lBufferPosition += 1
                If lBufferPosition >= PCRPeriod Then lBufferPosition = 0
                ' lPRBuffer counts earlier records, so scanning starts on the (PCRPeriod + 1)th
                ' record. Before that the range is zero and %R is -50.
                If lPRBuffer >= PCRPeriod Then
                    For lBuffer = 0 To PCRPeriod - 1
                        If dLowestLows(lBuffer) < dTmpLow Then dTmpLow = dLowestLows(lBuffer)
                        If dHighestHighs(lBuffer) > dTmpHigh Then dTmpHigh = dHighestHighs(lBuffer)
                    Next
                End If
                If dTmpHigh - dTmpLow = 0 Then
                    dTmpPercentR = -50
                Else
                    ' Example: high 12, low 8 and close 11 give (1 / 4) * -100 = -25, so PCRR gets
                    ' 75.
                    dTmpPercentR = ((dTmpHigh - dTmpClose) / (dTmpHigh - dTmpLow)) * (-100)
                End If

                mvarPCR(lRecord) = dTmpPercentR
                mvarPCRR(lRecord) = 100 + dTmpPercentR

                lPRBuffer += 1
            Next
            Calc = True
        Catch ex As Exception
            ' Calc then returns False, its default.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Function
#Region "properties"
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarPCR
        End Get
    End Property
    Private mvarPCR() As Double
    Public ReadOnly Property PCR() As Double()
        Get
            PCR = mvarPCR
        End Get
    End Property
    Private mvarPCRR() As Double
    Public ReadOnly Property PCRR() As Double()
        Get
            PCRR = mvarPCRR
        End Get
    End Property
#End Region
End Class
