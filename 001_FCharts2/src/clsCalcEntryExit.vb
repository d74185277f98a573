' Runs entry and exit formulas through a clsInterpreter over a range of bars and records, for each
' bar, whether an entry or exit fired, whether a position is held or waiting, and the bar of the
' latest entry and exit. Calc resets the interpreter and all state, then steps through the bars.
' With Alternating set, an entry is tested only while flat and an exit only while holding, so the
' signals alternate. When registered, Calc also stores a fractional gain at each exit and keeps
' their running total. EntryIsTrue and ExitIsTrue test a single bar without touching the stored
' arrays.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals

Public Class clsCalcEntryExit

#Region "WithEvents and Private Data"
    Public Interpreter As clsInterpreter
    Private mvarEntries() As Boolean
    Private mvarExits() As Boolean
    Private mvarPrevEntry() As Integer
    Private mvarPrevExit() As Integer
    Private mvarWait() As Boolean
    Private mvarHold() As Boolean
    Private mvarProfit() As Double
    ''' <summary>
    ''' Sum of the fractional gains at exits during the last Calc; it is reset only when registered.
    ''' </summary>
    Private mvarTotalOfTrades As Double

    'These values are used to validate the formula
    Private mvarEntryMatches As Integer
    Private mvarExitMatches As Integer
    ''' <summary>
    ''' These collections list the bar index of each entry and exit signal in the order found, and
    ''' each Calc clears them.
    ''' </summary>
    Private colEntries As New Collection
    Private colExits As New Collection
    ''' <summary>
    ''' Despite the names, these hold the bar index of the latest entry and exit, not a price.
    ''' </summary>
    Private mvarLastEntryPrice As Integer
    Private mvarLastExitPrice As Integer
    Private Myname As String = ""

#End Region

    Public Sub New(ByVal Description As String)
        MyBase.New()
        Myname = Description
        Interpreter = New clsInterpreter(Myname)
    End Sub
#Region "Calculating Entry Exit methods"
    ''' <summary>
    ''' Returns False for an empty ticker or when there are no closes. FirstPrice and LastPrice must
    ''' lie between 0 and the number of closes.
    ''' </summary>
    Public Function Calc(ByRef PriceData As clsPriceData, ByVal BSet As clsEntryExitSettings, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        On Error GoTo ErrorHandler
        Dim RetVal As Boolean = False
        Dim Test As Boolean
        Dim Ticker As String = PriceData.Ticker
        Dim ShortTrading As Boolean = BSet.ShortTrading

        Dim BarIndex As Integer
        Dim Price As Integer
        Dim FirstDay As Boolean
        Dim LastBuy As Double = 0
        Dim LastSell As Double = 0

        Interpreter.ResetVariables()

        If Ticker = "" Then Calc = RetVal : Exit Function
        ' This is the count of closes, not the last index, so each array below gets one more slot
        ' than there are bars.
        Dim LastPriceIndex As Integer = PriceData.Close.Length
        If LastPriceIndex = 0 Then Calc = RetVal : Exit Function
        ReDim mvarEntries(LastPriceIndex)
        ReDim mvarExits(LastPriceIndex)
        ReDim mvarPrevEntry(LastPriceIndex)
        ReDim mvarPrevExit(LastPriceIndex)
        ReDim mvarWait(LastPriceIndex)
        ReDim mvarHold(LastPriceIndex)
        'We can use a profit array to track the profit between this entry/exit and the last entry/exit
        ReDim mvarProfit(LastPriceIndex)
        'Is Registered = True then calculate profit
        Dim EntryPriceType As enumEntryPriceTypes
        ' The source of the gain price is chosen only when registered; otherwise the profit code
        ' below is skipped anyway.
        If Registered Then
            If BSet.ShowGainUsingTypical Then
                EntryPriceType = enumEntryPriceTypes.Typical
            ElseIf BSet.ShowGainUsingClose Then
                EntryPriceType = enumEntryPriceTypes.Close
            Else
                EntryPriceType = enumEntryPriceTypes.Other
            End If
        End If
        mvarHold(0) = False
        mvarWait(0) = False
        FirstDay = True
        LastBuy = 0
        LastSell = 0
        If Registered Then
            mvarTotalOfTrades = 0
        End If
        mvarEntryMatches = 0
        mvarExitMatches = 0
        mvarLastEntryPrice = 0
        mvarLastExitPrice = 0

        colEntries.Clear()
        colExits.Clear()

        'If we are currently only looking at the last bar, then only calculate the current last price
        'The formulae does not need to be calculated for the other days if LastBarOnly=True (as it only looks at the last entry/exit)
        If BSet.LastBarOnly Then
            ' In last-bar-only mode only the entry formula is tested, and only at LastPrice.
            ' Exits, holds, counters and profit stay as reset, and every other bar keeps the False
            ' from the ReDim.
            mvarEntries(LastPrice) = False
            mvarExits(LastPrice) = False
            Test = Interpreter.EntryTrue(PriceData, LastPrice)
            If Test Then
                mvarEntries(LastPrice) = True
                colEntries.Add(LastPrice)
            End If
            Calc = True
            Exit Function
        End If

        For Price = FirstPrice To LastPrice
            'initialise our flags
            mvarEntries(Price) = False
            mvarExits(Price) = False
            ' BarIndex counts bars from FirstPrice. The first bar in range takes no signals and
            ' only clears the carried-forward entry and exit bars, so Price - 1 is never read
            ' before FirstPrice. Later bars inherit the previous bar's latest entry and exit
            ' index.
            If BarIndex > 0 Then
                mvarPrevEntry(Price) = mvarPrevEntry(Price - 1)
                mvarPrevExit(Price) = mvarPrevExit(Price - 1)
            Else
                'This is the first bar.
                mvarPrevEntry(Price) = 0
                mvarPrevExit(Price) = 0
            End If
            If Registered Then
                'Initialise Profit
                mvarProfit(Price) = 0
            End If

            'For the first bar there is no previous value to alternate from
            If BarIndex > 0 Then
                'Check are we holding?
                If Not mvarHold(Price - 1) Or Not BSet.Alternating Then
                    ' With Alternating, entry is tested only when the previous bar was not
                    ' holding. Without it, both tests run on every bar after the first, and an
                    ' exit on the same bar as an entry clears the hold that the entry set.
                    Test = Interpreter.EntryTrue(PriceData, Price)
                    If Test Then
                        mvarLastEntryPrice = Price
                        mvarEntryMatches = mvarEntryMatches + 1
                        colEntries.Add(LastEntryPrice)
                        mvarEntries(Price) = True
                        mvarHold(Price) = True
                        mvarWait(Price) = False
                        mvarPrevEntry(Price) = Price
                        If Registered Then
                            If Not BSet.MarketScan Then
                                'Store last entry price
                                If EntryPriceType <> enumEntryPriceTypes.Other Then
                                    If EntryPriceType = enumEntryPriceTypes.Close Then
                                        LastBuy = PriceData.Close(Price)
                                    Else
                                        LastBuy = PriceData.Typical(Price)
                                    End If
                                End If
                            End If
                        End If
                        'Set FirstDay=False
                        FirstDay = False
                    Else
                        ' FirstDay stays True until the first signal, so bars before it are
                        ' neither holding nor waiting.
                        mvarHold(Price) = False
                        If Not FirstDay Then
                            mvarWait(Price) = True
                        End If
                    End If
                End If
                'Check can we sell?
                If mvarHold(Price - 1) Or Not BSet.Alternating Then
                    ' With Alternating, exits are tested only while the previous bar was holding.
                    Test = Interpreter.ExitTrue(PriceData, Price)
                    If Test Then
                        mvarLastExitPrice = Price
                        mvarExitMatches = mvarExitMatches + 1
                        colExits.Add(mvarLastExitPrice)
                        mvarExits(Price) = True
                        mvarHold(Price) = False
                        mvarWait(Price) = True
                        mvarPrevExit(Price) = Price
                        If Registered Then
                            If Not BSet.MarketScan Then
                                If EntryPriceType <> enumEntryPriceTypes.Other Then
                                    If EntryPriceType = enumEntryPriceTypes.Close Then
                                        LastSell = PriceData.Close(Price)
                                    Else
                                        LastSell = PriceData.Typical(Price)
                                    End If
                                    ' The gain is skipped when either price is 0, which also
                                    ' avoids dividing by zero. Both branches give (LastSell -
                                    ' LastBuy) / LastBuy: a buy at 10 and a sell at 12 give 0.2,
                                    ' and a sell at 8 gives -0.2. LastBuy is not cleared at an
                                    ' exit.
                                    If LastSell <> 0 And LastBuy <> 0 Then
                                        If LastSell < LastBuy Then
                                            mvarProfit(Price) = (LastBuy - LastSell) / LastBuy * -1
                                        Else
                                            mvarProfit(Price) = (LastSell - LastBuy) / LastBuy
                                        End If
                                        mvarTotalOfTrades = mvarTotalOfTrades + mvarProfit(Price)
                                    End If
                                End If
                            End If
                        End If

                        'Set FirstDay=False
                        FirstDay = False
                    Else
                        ' After the first signal, a bar with no exit is marked as holding. Without
                        ' Alternating this block runs after the entry block, so it overrides a
                        ' False set there.
                        If Not FirstDay Then
                            mvarHold(Price) = True
                        End If
                        mvarWait(Price) = False
                    End If
                End If
            End If
            BarIndex = BarIndex + 1
        Next Price
        RetVal = True
        Calc = RetVal
        Exit Function

ErrorHandler:
        ' Formula errors (23500) pass to the caller unchanged. Error 52 is logged and execution
        ' resumes at the next statement. Any other error is logged and re-raised with this
        ' calculation's name appended.
        If Err.Number = 23500 Then
            Err.Raise(Err.Number, Err.Source, Err.Description)
        ElseIf Err.Number = 52 Then 'Bad file name or number .. gets annoying when you are debugging
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
            Resume Next
        Else
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
            Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description & " in " & Myname)
        End If
        Resume Next

    End Function
#End Region

    ''' <summary>
    ''' Tests one bar without changing Calc's arrays or counters. Errors are re-raised with Entry as
    ''' their source and the name appended.
    ''' </summary>
    Public Function EntryIsTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        'Test for entry point...if True then return true.
        Try
            EntryIsTrue = Interpreter.EntryTrue(PriceData, PriceIndex)
        Catch ex As Exception
            Err.Raise(Err.Number, "Entry", Err.Description & " in " & Myname)
        End Try
    End Function
    Public Function ExitIsTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            ExitIsTrue = Interpreter.ExitTrue(PriceData, PriceIndex)
        Catch ex As Exception
            Err.Raise(Err.Number, "Exit", Err.Description & " in " & Myname)
        End Try
    End Function
#Region "Public methods and Properties, Implementing base class"


    ''' <summary>
    ''' Returns, as a Double, the bar index of the latest entry found by Calc.
    ''' </summary>
    Public ReadOnly Property LastEntryPrice() As Double
        Get
            Return mvarLastEntryPrice
        End Get
    End Property
    Public ReadOnly Property LastExitPrice() As Double
        Get
            Return mvarLastExitPrice
        End Get
    End Property
    Public ReadOnly Property EntryMatches() As Integer
        Get
            Return mvarEntryMatches
        End Get
    End Property
    Public ReadOnly Property ExitMatches() As Integer
        Get
            Return mvarExitMatches
        End Get
    End Property

    Public ReadOnly Property Entries() As Boolean()
        Get
            Return mvarEntries
        End Get
    End Property
    Public ReadOnly Property Exits() As Boolean()
        Get
            Return mvarExits
        End Get
    End Property
    Public ReadOnly Property Holds() As Boolean()
        Get
            Return mvarHold
        End Get
    End Property

    Public ReadOnly Property Waits() As Boolean()
        Get
            Return mvarWait
        End Get
    End Property

#End Region

End Class
