' Holds one share transaction for a company, such as a buy, sell or dividend. It keeps the price,
' quantities, costs, dividend breakdown and reinvestment details, plus average paid and net
' profit, which are stored here rather than calculated. Read-only properties combine these fields:
' Costs adds brokerage and duty, TranValue and ProportionalCosts build on Costs, and
' SoldSharesCost uses the stored average paid. CreateFromXML and DataAsXML move the fields in and
' out of a <TRAN> XML block through one shared cHtml helper, so both must agree on tag names such
' as QtyHeld for QtyStillHeld and PFCode for the portfolio code.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Public Class clsTran
    ' purpose of this is to store information about company shares
    ' which are add/sell/dividend etc transactions. 
    Dim cHtml As New LibLorbeto.XMLClasses.clsXml

    Private mvarID As Integer
    Private mvarAppliesToID As Integer
    Private mvarType As eTranTypes
    Private mvarEa As Double
    Private mvarQty As Integer
    ''' <summary>
    ''' Shares from this transaction not yet disposed of. ProportionalCosts divides by this value,
    ''' and it is stored in XML under the QtyHeld tag.
    ''' </summary>
    Private mvarQtyStillHeld As Integer
    Private mvarDRPShares As Boolean
    Private mvarDRPQty As Integer
    Private mvarDRPEa As Double
    Private mvarBrokerage As Double
    Private mvarDuty As Double
    Private mvarTax As Double
    Private mvarDesc As String = ""
    Private mvarDate As Date
    Private mvarOver12Months As Boolean
    Private mvarPortfolioCode As String = ""
    Private mvarBrokerCode As String = ""
    ''' <summary>
    ''' Average price paid per share, set from outside; SoldSharesCost multiplies it by Qty for
    ''' sales.
    ''' </summary>
    Private mvarAvgPaid As Double
    Private mvarNetProfit As Double
    Private mvarProgressiveCount As Integer

    Private mvarFrankingCredit As Double
    Private mvarFrankedAmount As Double
    Private mvarUnFrankedAmount As Double
    Private mvarTotalDividendAmount As Double
    Private mvarNetDividendAmount As Double
    Private mvarDividendPerShare As Double
    Private mvarCapitalReturnValue As Double

    ''' <summary>
    ''' TranValue, SoldSharesCost and the DRP section of DataAsXML all branch on this value.
    ''' </summary>
    Public Property TranType() As eTranTypes
        Get
            TranType = mvarType

        End Get
        Set(ByVal Value As eTranTypes)
            mvarType = Value
        End Set
    End Property

    ''' <summary>
    ''' Spreads this transaction's brokerage and duty over the shares still held from it: brokerage
    ''' 20 and duty 10 with 300 shares still held gives 30 / 300 = 0.1 per share.
    ''' </summary>
    Public ReadOnly Property ProportionalCosts() As Double
        Get
            ' A zero or negative holding returns 0 instead of dividing, which also avoids a
            ' division by zero.
            If mvarQtyStillHeld > 0 Then
                ProportionalCosts = Costs / mvarQtyStillHeld
            Else
                ' No shares still held from this tx. Proportional costs says
                ' zero. (Should have already had costs applied to purchase
                ' costs)
                ProportionalCosts = 0.0#
            End If
        End Get
    End Property


    Public Property Ea() As Double
        Get
            Ea = mvarEa
        End Get
        Set(ByVal Value As Double)
            mvarEa = Value
        End Set
    End Property

    Public Property ID() As Integer
        Get
            Return mvarID
        End Get
        Set(ByVal Value As Integer)
            mvarID = Value
        End Set
    End Property

    Public Property Qty() As Integer
        Get
            Qty = mvarQty
        End Get
        Set(ByVal Value As Integer)
            mvarQty = Value
        End Set
    End Property

    Public Property QtyStillHeld() As Integer
        Get
            QtyStillHeld = mvarQtyStillHeld
        End Get
        Set(ByVal Value As Integer)
            mvarQtyStillHeld = Value
        End Set
    End Property

    Public Property DRPShares() As Boolean
        Get
            DRPShares = mvarDRPShares
        End Get
        Set(ByVal Value As Boolean)
            mvarDRPShares = Value
        End Set
    End Property
    Public Property DRPQty() As Integer
        Get
            DRPQty = mvarDRPQty
        End Get
        Set(ByVal Value As Integer)
            mvarDRPQty = Value
        End Set
    End Property

    Public Property DRPEa() As Double
        Get
            DRPEa = mvarDRPEa
        End Get
        Set(ByVal Value As Double)
            mvarDRPEa = Value
        End Set
    End Property

    Public Property ProgressiveCount() As Integer
        Get
            ProgressiveCount = mvarProgressiveCount
        End Get
        Set(ByVal value As Integer)
            mvarProgressiveCount = value
        End Set
    End Property

    Public Property Brokerage() As Double
        Get
            Brokerage = mvarBrokerage
        End Get
        Set(ByVal Value As Double)
            mvarBrokerage = Value
        End Set
    End Property

    Public Property Duty() As Double
        Get
            Duty = mvarDuty
        End Get
        Set(ByVal Value As Double)
            mvarDuty = Value
        End Set
    End Property
    Public Property Tax() As Double
        Get
            Tax = mvarTax
        End Get
        Set(ByVal Value As Double)
            mvarTax = Value
        End Set
    End Property

    ''' <summary>
    ''' Only brokerage and duty count as costs; Tax is kept separately and is not added here or in
    ''' TranValue.
    ''' </summary>
    Public ReadOnly Property Costs() As Double
        Get
            Costs = Brokerage + Duty
        End Get
    End Property

    ''' <summary>
    ''' Buys add costs to the share value and sells subtract them: 100 shares at 2.50 with costs of
    ''' 30 give 280 for a buy and 220 for a sell. Every other type is worth 0 here.
    ''' </summary>
    Public ReadOnly Property TranValue() As Double
        Get
            If (TranType = eTranTypes.eBuy) Then

                TranValue = (mvarEa * mvarQty) + Costs
            ElseIf (TranType = eTranTypes.eSell) Then

                TranValue = (mvarEa * mvarQty) - Costs
            Else
                TranValue = 0.0#
            End If
        End Get
    End Property

    ''' <summary>
    ''' For a sale, the cost base of the sold shares comes from the stored average paid, not from
    ''' this transaction's price: selling 100 shares with AvgPaid 1.80 gives 180. Other types give
    ''' 0.
    ''' </summary>
    Public ReadOnly Property SoldSharesCost() As Double
        Get
            If TranType = eTranTypes.eSell Then
                ' might smooth results out a bit more.
                SoldSharesCost = (mvarAvgPaid * mvarQty)
            Else
                SoldSharesCost = 0.0#
            End If
        End Get
    End Property

    Public Property Desc() As String
        Get
            Desc = mvarDesc
        End Get
        Set(ByVal Value As String)
            mvarDesc = Value
        End Set
    End Property

    Public Property TranDate() As Date
        Get
            TranDate = mvarDate
        End Get
        Set(ByVal Value As Date)
            mvarDate = Value
        End Set
    End Property

    Public Property PortfolioCode() As String
        Get
            PortfolioCode = mvarPortfolioCode
        End Get
        Set(ByVal Value As String)
            mvarPortfolioCode = Value
        End Set
    End Property

    Public Property BrokerCode() As String
        Get
            BrokerCode = mvarBrokerCode
        End Get
        Set(ByVal Value As String)
            mvarBrokerCode = Value
        End Set
    End Property

    Public Property FrankingCredit() As Double
        Get
            Return mvarFrankingCredit
        End Get
        Set(ByVal value As Double)
            mvarFrankingCredit = value
        End Set
    End Property

    Public Property FrankedAmount() As Double
        Get
            Return mvarFrankedAmount
        End Get
        Set(ByVal value As Double)
            mvarFrankedAmount = value
        End Set
    End Property
    Public Property UnfrankedAmount() As Double
        Get
            Return mvarUnFrankedAmount
        End Get
        Set(ByVal value As Double)
            mvarUnFrankedAmount = value
        End Set
    End Property
    Public Property TotalDividendAmount() As Double
        Get
            Return mvarTotalDividendAmount
        End Get
        Set(ByVal value As Double)
            mvarTotalDividendAmount = value
        End Set
    End Property
    Public Property NetDividendAmount() As Double
        Get
            Return mvarNetDividendAmount
        End Get
        Set(ByVal value As Double)
            mvarNetDividendAmount = value
        End Set
    End Property
    Public Property DividendPerShare() As Double
        Get
            Return mvarDividendPerShare
        End Get
        Set(ByVal value As Double)
            mvarDividendPerShare = value
        End Set
    End Property

    Public Property CapitalReturnValue() As Double
        Get
            Return mvarCapitalReturnValue
        End Get
        Set(ByVal value As Double)
            mvarCapitalReturnValue = value
        End Set
    End Property

    Public Property NetProfit() As Double
        Get
            NetProfit = mvarNetProfit
        End Get
        Set(ByVal Value As Double)
            mvarNetProfit = Value
        End Set
    End Property

    Public Property AvgPaid() As Double
        Get
            AvgPaid = mvarAvgPaid
        End Get
        Set(ByVal Value As Double)
            mvarAvgPaid = Value
        End Set
    End Property
    Public Property Over12Months() As Boolean
        Get
            Over12Months = mvarOver12Months
        End Get
        Set(ByVal Value As Boolean)
            mvarOver12Months = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads each field from one transaction's XML text by tag name, and returns True only if no
    ''' extraction throws. On an exception, the fields already read keep their new values and the
    ''' rest keep their old ones. Tags that DataAsXML may leave out (duty, tax, dividend figures,
    ''' DRP details) are still read here, so their values then depend on what the extract helpers
    ''' return for an absent tag.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean

        CreateFromXML = False

        Try
            mvarID = cHtml.ExtractInt(XMLData, "<ID>", "</ID>")
            ' The type is read as an integer and converted to eTranTypes implicitly, which Option
            ' Strict Off permits.
            mvarType = cHtml.ExtractInt(XMLData, "<Type>", "</Type>")
            mvarEa = cHtml.ExtractFloat(XMLData, "<Ea>", "</Ea>")
            mvarDRPEa = cHtml.ExtractFloat(XMLData, "<DRPEa>", "</DRPEa>")
            mvarQty = cHtml.ExtractInt(XMLData, "<Qty>", "</Qty>")
            mvarDRPQty = cHtml.ExtractInt(XMLData, "<DRPQty>", "</DRPQty>")
            ' The QtyHeld tag carries the still-held quantity, not Qty.
            mvarQtyStillHeld = cHtml.ExtractInt(XMLData, "<QtyHeld>", "</QtyHeld>")
            mvarBrokerage = cHtml.ExtractFloat(XMLData, "<Brokerage>", "</Brokerage>")
            mvarNetProfit = cHtml.ExtractFloat(XMLData, "<NetProfit>", "</NetProfit>")
            mvarAvgPaid = cHtml.ExtractFloat(XMLData, "<AvgPaid>", "</AvgPaid>")
            mvarDuty = cHtml.ExtractFloat(XMLData, "<Duty>", "</Duty>")
            mvarTax = cHtml.ExtractFloat(XMLData, "<Tax>", "</Tax>")
            ' Description text is read as CDATA, matching EncloseCData in DataAsXML.
            mvarDesc = cHtml.ExtractCData(XMLData, "<Desc>", "</Desc>")
            mvarDate = cHtml.ExtractDate(XMLData, "<Date>", "</Date>")
            ' Portfolio and broker codes are read as plain text between tags, without CDATA
            ' handling, and are written back with Enclose.
            mvarPortfolioCode = cHtml.ExtractBetweenTags(XMLData, "<PFCode>", "</PFCode>")
            mvarBrokerCode = cHtml.ExtractBetweenTags(XMLData, "<Broker>", "</Broker>")
            mvarFrankingCredit = cHtml.ExtractFloat(XMLData, "<FrankingCredit>", "</FrankingCredit>")
            mvarFrankedAmount = cHtml.ExtractFloat(XMLData, "<FrankedAmount>", "</FrankedAmount>")
            mvarUnFrankedAmount = cHtml.ExtractFloat(XMLData, "<UnfrankedAmount>", "</UnfrankedAmount>")
            mvarTotalDividendAmount = cHtml.ExtractFloat(XMLData, "<TotalDiv>", "</TotalDiv>")
            mvarNetDividendAmount = cHtml.ExtractFloat(XMLData, "<NetDiv>", "</NetDiv>")
            mvarDividendPerShare = cHtml.ExtractFloat(XMLData, "<DivPerShare>", "</DivPerShare>")
            mvarCapitalReturnValue = cHtml.ExtractFloat(XMLData, "<CapitalReturnValue>", "</CapitalReturnValue>")

            ' DRPShares is stored as a number; any nonzero value counts as True.
            mvarDRPShares = cHtml.ExtractInt(XMLData, "<DRPShares>", "</DRPShares>") <> 0
            CreateFromXML = True
        Catch ex As System.Exception

            ' Failures are logged against the current method, and the function then returns False.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)


        End Try

    End Function

    ''' <summary>
    ''' Serialises the transaction as a &lt;TRAN&gt; block indented three tabs, with each field on
    ''' its own line four tabs in. Core fields are always written, while duty, tax, dividend and DRP
    ''' fields are written only when they carry data.
    ''' </summary>
    Public Function DataAsXML() As String
        '  return the transactions in XML format for the server
        Dim strOut As String
        Dim Temp As System.Text.StringBuilder
        ' Initialised to an empty string so that a failure part-way returns "" rather than a
        ' truncated block; the builder's text is assigned only after every line has been appended.
        DataAsXML = ""
        Temp = New System.Text.StringBuilder

        Try
            Temp.AppendLine(vbTab & vbTab & vbTab & "<TRAN>")
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseInt(mvarID, "<ID>", "</ID>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarType, "<Type>", "</Type>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarEa, "<Ea>", "</Ea>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseInt(mvarQty, "<Qty>", "</Qty>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseInt(mvarQtyStillHeld, "<QtyHeld>", "</QtyHeld>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarBrokerage, "<Brokerage>", "</Brokerage>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarNetProfit, "<NetProfit>", "</NetProfit>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarAvgPaid, "<AvgPaid>", "</AvgPaid>")
            Temp.AppendLine(strOut)
            ' Duty and tax are written only when positive, so a zero or negative value leaves the
            ' tag out entirely.
            If mvarDuty > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarDuty, "<Duty>", "</Duty>")
                Temp.AppendLine(strOut)
            End If
            If mvarTax > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarTax, "<Tax>", "</Tax>")
                Temp.AppendLine(strOut)
            End If
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseCData(mvarDesc, "<Desc>", "</Desc>")
            Temp.AppendLine(strOut)
            ' The date is written through EncloseDate and read back with ExtractDate, so the two
            ' helpers must share a date format.
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseDate(mvarDate, "<Date>", "</Date>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.Enclose(mvarPortfolioCode, "<PFCode>", "</PFCode>")
            Temp.AppendLine(strOut)
            strOut = vbTab & vbTab & vbTab & vbTab & cHtml.Enclose(mvarBrokerCode, "<Broker>", "</Broker>")
            Temp.AppendLine(strOut)

            ' Each dividend and capital-return figure follows the same rule: only amounts above
            ' zero are written.
            If mvarFrankingCredit > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarFrankingCredit, "<FrankingCredit>", "</FrankingCredit>")
                Temp.AppendLine(strOut)
            End If
            If mvarFrankedAmount > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarFrankedAmount, "<FrankedAmount>", "</FrankedAmount>")
                Temp.AppendLine(strOut)
            End If
            If mvarUnFrankedAmount > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarUnFrankedAmount, "<UnfrankedAmount>", "</UnfrankedAmount>")
                Temp.AppendLine(strOut)
            End If
            If mvarTotalDividendAmount > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarTotalDividendAmount, "<TotalDiv>", "</TotalDiv>")
                Temp.AppendLine(strOut)
            End If
            If mvarNetDividendAmount > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarNetDividendAmount, "<NetDiv>", "</NetDiv>")
                Temp.AppendLine(strOut)
            End If
            If mvarDividendPerShare > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarDividendPerShare, "<DivPerShare>", "</DivPerShare>")
                Temp.AppendLine(strOut)
            End If

            If mvarCapitalReturnValue > 0 Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarCapitalReturnValue, "<CapitalReturnValue>", "</CapitalReturnValue>")
                Temp.AppendLine(strOut)
            End If

            ' The DRP flag, price and quantity are written only for dividend transactions with
            ' DRPShares set. For any other combination all three tags are left out, even if DRPQty
            ' or DRPEa hold values.
            If TranType = eTranTypes.eDividend AndAlso mvarDRPShares Then
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseBool(mvarDRPShares, "<DRPShares>", "</DRPShares>")
                Temp.AppendLine(strOut)
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseFloat(mvarDRPEa, "<DRPEa>", "</DRPEa>")
                Temp.AppendLine(strOut)
                strOut = vbTab & vbTab & vbTab & vbTab & cHtml.EncloseInt(mvarDRPQty, "<DRPQty>", "</DRPQty>")
                Temp.AppendLine(strOut)
            End If
            ' The closing tag uses Append, not AppendLine, so the returned text ends without a
            ' line break.
            Temp.Append(vbTab & vbTab & vbTab & "</TRAN>")

            DataAsXML = Temp.ToString

        Catch ex As System.Exception

            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)


        End Try

    End Function


End Class
