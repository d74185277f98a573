Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports LibLorbeto.Globals
Imports LibLorbeto.SJDate

Partial Public Class frmChart
	Inherits System.Windows.Forms.Form

    '-----------------------------------------------------
    '   Chart Assist menu
    '-----------------------------------------------------

    Private Sub DisplayHoldings()

        'Output holding info to the formula boxes
        Dim LastClose As Double

        Try
            LastClose = 0
            ' With no records, LastClose stays 0, so Value shows 0 and Profit shows minus the paid
            ' amount.
            If PriceData.AbsoluteLastRecord > 0 Then
                LastClose = PriceData.Close(PriceData.AbsoluteLastRecord)
            End If
            If CurrentCompany.QtyHeld <= 0 Then
                lblHolding.Text = "No holdings"
            Else
                ' LastClose is stored on the company before Value and Profit read it back, and
                ' only when shares are held.
                CurrentCompany.LastClose = LastClose
                lblHolding.Text = "Held: "
                ' &= forces text joining. With Option Strict Off, += between the label text and a
                ' number would try numeric addition.
                lblHolding.Text &= CurrentCompany.QtyHeld
                lblHolding.Text += "  Ea: "
                lblHolding.Text += FCSubs.MyRound(CurrentCompany.AutoPaidEach)
                lblHolding.Text += "  Total: "
                lblHolding.Text &= System.Math.Round(CurrentCompany.TotalPaid, 0)
                lblHolding.Text += "  Value: "
                lblHolding.Text &= System.Math.Round(CurrentCompany.QtyHeld * CurrentCompany.LastClose, 0)
                lblHolding.Text += "  Profit: "
                ' Profit multiplies by AutoQtyHeld while Value uses QtyHeld. E.g. close 2.50, paid
                ' 2.00 each, 1000 held gives Profit 500, and it is rounded to 2 places where Total
                ' and Value are rounded to whole units.
                lblHolding.Text &= System.Math.Round((CurrentCompany.LastClose - CurrentCompany.AutoPaidEach) * CurrentCompany.AutoQtyHeld, 2)
            End If
        Catch ex As System.Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub HoldingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHoldingsToolStripMenuItem.Click
        ShowHoldingsToolStripMenuItem.Checked = Not ShowHoldingsToolStripMenuItem.Checked
        AfterChangingToolbars()

    End Sub


    Public Property FixedDateSpan() As Boolean
        Set(Value As Boolean)
            'Sets the timespan to be fixed - zoom won't work and chart won't scroll
            Dim Ch As clsChart
            For Each Ch In cCharts
                ' Empty chart slots are skipped. Getters read chart 0 alone, so every setter must
                ' keep all charts in step.
                If Ch IsNot Nothing Then
                    Ch.FixedDateSpan = Value
                End If
            Next
        End Set
        Get
            FixedDateSpan = cCharts(0).FixedDateSpan
        End Get
    End Property

    Public Property FixedDateEnd() As Date
        Set(Value As Date)
            'Sets the end date for a fixed date span chart
            Dim Ch As clsChart
            For Each Ch In cCharts
                If Ch IsNot Nothing Then
                    Ch.FixedDateEnd = Value
                End If
            Next
        End Set
        Get
            FixedDateEnd = cCharts(0).FixedDateEnd
        End Get
    End Property

    Public Property FixedDateStart() As Date
        Set(Value As Date)
            'Sets the start date for a fixed date span chart
            Dim Ch As clsChart
            For Each Ch In cCharts
                If Ch IsNot Nothing Then
                    Ch.FixedDateStart = Value
                End If
            Next
        End Set
        Get
            FixedDateStart = cCharts(0).FixedDateStart
        End Get
    End Property

    Private Property ChartCount() As Integer
        Get
            ' The count lives in mvarLayout, so changing it changes the layout.
            Return mvarLayout.ChartCount
        End Get
        Set(Value As Integer)
            mvarLayout.ChartCount = Value
        End Set
    End Property

    Public ReadOnly Property ID() As String
        Get
            Return mvarID
        End Get
    End Property

    Public ReadOnly Property CurrentCode() As String
        Get
            CurrentCode = mvarCurrentCodeHidden
        End Get
    End Property
    Private Sub TransactionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransactionsToolStripMenuItem.Click
        cCh.Toggle(eOverlays.TRANSOVERLAY)
        cCh.Redraw("")
    End Sub

    Private Sub picStatus_Click(sender As Object, e As EventArgs) Handles picStatus.Click
    End Sub

    Private Sub mnuExport_Click(sender As Object, e As EventArgs) Handles mnuExport.Click
        'Export the price/volume data for the company detailed in the status line to the clipboard.

        Dim FName As String

        ' The free edition returns without any message.
        If Not FCVar.Registered Then Exit Sub
        Try
            Dim strCode As String
            strCode = CurrentCode
            strCode = FCSubs.CleanStockCode(strCode)
            ' The file name comes from the cleaned code; e.g. code ABC writes ABC_FULL.txt in
            ' TEMP_DATA_PATH. Afterwards the folder, not the file, is opened.
            FName = System.IO.Path.Combine(FCVar.TEMP_DATA_PATH, strCode + "_FULL.txt")
            PriceData.SaveIndicators(FName, True)
            MsgBox("Data exported to " & FName)
            cFile.RunFile(FCVar.TEMP_DATA_PATH)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsbDelete.Click
        ' Lines belong to the company, not the chart pane. Holding Ctrl deletes every line for
        ' this ticker, otherwise only the most recent one.
        If FCSubs.CtrlKeyHeld() Then
            cCo.CompanyByCode(PriceData.Ticker).DeleteAllLines()
        Else
            cCo.CompanyByCode(PriceData.Ticker).DeleteLastLine()
        End If
        RedrawCharts(False)
    End Sub

    Private Sub frmWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cFormFont.SetFormFont(Me, cUIFont.UIFont)
    End Sub

    Private Sub ShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowToolStripMenuItem.Click
    End Sub

    Private Sub ShowToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ShowToolStripMenuItem.DropDownOpening
    End Sub

    Private Sub SetupForSE()
        'Greys out the menu items that aren't applicable to FCharts SE. 

        If Not FCVar.Registered Then

            'Disable all the goodies...

            'Drawing - only draw trendlines 
            tsbDrawHFib.Visible = False
            tsbDrawParallel.Visible = False
            tsbDrawParallelFixed.Visible = False
            tsbDrawLSQR.Visible = False
            tsbDrawPitchfork.Visible = False
            tsbDrawCircle.Visible = False
            tsbDrawOval.Visible = False

            'Boxes, Indices, Holdings, Layouts (including CCQuad, OHLC etc)

            Show34FormulaBoxesToolStripMenuItem.Enabled = False         'Boxes
            ShowDatePickerToolStripMenuItem.Enabled = False             'Datepicker
            ShowLayoutsToolStripMenuItem.Enabled = False                'Layouts
            ShowHoldingsToolStripMenuItem.Enabled = False              'Holdings box
            ShowWatchlistsToolStripMenuItem.Enabled = False            'still exists and added to index
            mnuPFInt.Enabled = False                            'still exists but live date/time won't synchronise
            mnuHeikinAshi.Enabled = False                       'still exists
            mnuGannSwing.Enabled = False
            GannSwingnoTextLabelsToolStripMenuItem.Enabled = False
            mnuRenko.Enabled = False
            mnuKagi.Enabled = False

            sepProCharts.Enabled = False
            mnuEstimateEMA.Enabled = False


            'Indicators


            'Chart types
            For Each tsi As ToolStripItem In mnuIndicatorCharts.DropDownItems
                tsi.Enabled = False
            Next
            mnuMACD.Enabled = True
            mnuZMACD.Enabled = True
            mnuMACDColour.Enabled = True
            mnuMomentum.Enabled = True
            mnuRSI.Enabled = True
            mnuVolume.Enabled = True
            mnuHollowCandles.Enabled = False

            'Overlays
            For Each tsi As ToolStripItem In mnuIndicatorOverlays.DropDownItems
                tsi.Enabled = False
            Next
            mnuShowVolume.Enabled = True
            mnuShowColourVolume.Enabled = True
            mnuShowMAVolume.Enabled = True

            'Lines
            mnuQuickSelect.Enabled = False
            For Each tsi As ToolStripItem In mnuLineOverlays.DropDownItems
                tsi.Enabled = False

            Next
            mnuTrendLines.Enabled = True

            'Other Stuff
            For Each tsi As ToolStripItem In mnuOtherOverlays.DropDownItems
                tsi.Enabled = False
            Next
            mnu1and2Indicators.Enabled = True
            mnuAddNews.Enabled = False

            'Index charts
            mnuAddToIndex.Enabled = False

            'Layouts
            mnuLayoutMain.Enabled = False
            sepLayouts.Enabled = False

            'Moving averages from sepWMA onwards
            Dim LookingForDJForm As Boolean
            LookingForDJForm = False
            Dim tsi2 As ToolStripItem
            ' Everything from sepWMA to the end of the menu is disabled, the separator included.
            ' The flag never resets, and without an item named sepWMA nothing in this menu is
            ' disabled.
            For Each tsi2 In mnuMovingAvg.DropDownItems
                If tsi2.Name = "sepWMA" Then LookingForDJForm = True
                If LookingForDJForm Then
                    tsi2.Enabled = False
                End If
            Next

            'Disable offset EMA/EMA - it doesn't work if index value isn't subtracted before plotting
            mnuOffsetEMA.Enabled = False
            mnuOffsetSMA.Enabled = False
            mnuDefineEMAOffset.Enabled = False
            mnuDefineSMAOffset.Enabled = False

            'Mark off the disabled menu items
            FCSubs.MarkProMenuItems(ctxMain.Items)

        End If

    End Sub


    Private Sub FillColours()
        'Main construct of the drawing colour toolbar
        Dim Button As ToolStripButton

        Dim PicNum As Integer

        'First remove any old buttons
        If tsbColours IsNot Nothing Then
            ' Old buttons are removed while tsbColours still refers to them, because the ReDim
            ' below discards those references. DrawingColours needs at least 12 entries, indices 0
            ' to 11.
            For PicNum = 1 To 12
                ToolStripDrawing.Items.Remove(tsbColours(PicNum - 1))
            Next
        End If

        'Now create buttons with relevant colours.
        ReDim tsbColours(11)
        For PicNum = 1 To 12
            Button = CType(ToolStripDrawing.Items.Add(""), ToolStripButton)
            Button.ImageScaling = ToolStripItemImageScaling.None
            Button.ImageAlign = ContentAlignment.MiddleCenter
            Button.Padding = New Padding(0, 6, 0, 0)
            Button.Image = ColourBitmap(DrawingColours(PicNum - 1))
            Button.CheckOnClick = True
            ' The colour kept in Tag is what the click handler and ShowSelectedColour read back.
            Button.Tag = DrawingColours(PicNum - 1)
            AddHandler Button.Click, AddressOf picColour_Click
            tsbColours(PicNum - 1) = Button
        Next

        ' If the saved colour matches none of the 12 swatches, no button ends up checked.
        SelectedColour = cSettings.sGet("DrawingColour", DrawingColours(0))
        ShowSelectedColour()
    End Sub

    Private Function ColourBitmap(ByVal Colour As Color) As Bitmap

        ' This is a 16x16 solid swatch, and the caller owns the returned bitmap.
        Dim Bmap As New Bitmap(16, 16)
        Dim gx As Graphics

        gx = Graphics.FromImage(Bmap)
        gx.FillRectangle(New SolidBrush(Colour), 0, 0, 16, 16)
        gx.Dispose()

        Return Bmap
    End Function

    Private Sub picColour_Click(eventSender As Object, eventArgs As System.EventArgs)
        'Select new drawing colour
        Dim sender As ToolStripButton
        sender = CType(eventSender, ToolStripButton)

        Try
            SelectedColour = CType(sender.Tag, Color)
            ' The colour is saved first, so it survives even if updating a chart fails.
            cSettings.sSet("DrawingColour", SelectedColour)

            For Each cht In cCharts
                If cht IsNot Nothing Then
                    cht.SetDrawColour(SelectedColour)
                End If
            Next

            ShowSelectedColour()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub ShowSelectedColour()
        'Puts a border around the selected drawing colour
        Dim CurrSelected As Color

        'Deselect them all
        For Each Button As ToolStripButton In tsbColours
            CurrSelected = CType(Button.Tag, Color)
            If CurrSelected = SelectedColour Then
                Button.Checked = True
            Else
                Button.Checked = False
            End If
        Next

    End Sub

    Private Sub PrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click
        'Do the printing of the current chart.
        Dim p As PrintDocument
        Dim PD As PrintDialog
        Dim PPD As PrintPreviewDialog

        p = New PrintDocument

        PPD = New PrintPreviewDialog
        PPD.Document = p

        PD = New PrintDialog
        PD.Document = p

        ' The PrintPage handler and printer settings are attached only after OK, so the preview
        ' renders for the chosen printer. Printing itself starts from the preview window. Each
        ' click builds a new PrintDocument, so handlers never pile up.
        If PD.ShowDialog() = DialogResult.OK Then
            AddHandler p.PrintPage, AddressOf PD_PrintPage
            p.PrinterSettings = PD.PrinterSettings
            ' Mono's print dialog leaves a controller on the document that sends the preview
            ' straight to the printer; in place of a standard one the preview puts its own.
            p.PrintController = New StandardPrintController
            'http://www.pcreview.co.uk/forums/thread-1006287.php
            PPD.ShowDialog()
        End If
    End Sub

    Private Sub PD_PrintPage(sender As Object, e As PrintPageEventArgs)
        PrintNextPage(e)

    End Sub

    Private Sub PrintNextPage(e As PrintPageEventArgs)
        Dim PageHeight As Single
        Dim PageWidth As Single

        Dim RequiredChartHeight As Integer = 0
        Dim RequiredChartWidth As Integer = 0
        Dim ChartTopY As Integer = 0
        Try

            ' The page inside its margins, which every print system gives (Mono leaves
            ' PageSettings.PrintableArea empty).
            RequiredChartHeight = e.MarginBounds.Height
            RequiredChartWidth = e.MarginBounds.Width
            ChartTopY = e.MarginBounds.Top

            ' PageHeight is passed below as the chart's width and PageWidth as its height. The
            ' margin bounds already follow the orientation, so both take the same values; e.g. a
            ' portrait area 780 wide by 1080 high gives PageHeight 780 and PageWidth 1080.
            If e.PageSettings.Landscape Then
                PageHeight = RequiredChartWidth
                PageWidth = RequiredChartHeight
            Else
                PageHeight = RequiredChartWidth
                PageWidth = RequiredChartHeight
            End If

            ' A separate chart is built for printing so the on-screen chart keeps its size. It
            ' takes the current chart's settings and the same price data.
            Dim ch As New clsChart(-1, picStatus, PriceData)
            Dim ChSettings As clsChartSettings = cCh.ChartSettings
            Dim Borders As New clsChartBorders

            ' When the borders can't be fitted to the page, nothing is printed and HasMorePages
            ' keeps its default of False.
            If Not Borders.Recalc(ChSettings.Overlays.IsActive(eOverlays.TRANSOVERLAY), ChSettings.Overlays.IsActive(eOverlays.PRICEAXIS), CType(PageHeight, Integer), CType(PageWidth, Integer)) Then
                MsgBox("Unable to draw chart for printing")
                Exit Sub
            End If
            ch.chBorders = Borders

            'Now set the actual size of the artefacts on the 2 charts
            ch.ApplySettings(ChSettings)
            ' The 100 taken off the main picture is the same 100 given to picFloat below, so the
            ' two fill PageWidth together; e.g. PageWidth 1080 gives 980 for the main picture and
            ' 100 for the info strip. Keep both numbers in step.
            ch.ResizePBForPrinting(CType(PageHeight, Integer), CType(PageWidth - 100, Integer))
            ch.ResizePicFloatForPrinting(CType(PageHeight, Integer), 100)
            If ch.Draw(CurrentCode) Then
                Dim bmapMain As Bitmap
                Dim bmapInfo As Bitmap
                Dim bmapBoth As Bitmap
                Dim gx As Graphics

                bmapMain = CType(ch.PB.Image, Bitmap)
                bmapInfo = CType(ch.picFloat.Image, Bitmap)
                bmapBoth = New Bitmap(bmapMain.Width, bmapMain.Height + bmapInfo.Height)

                gx = Graphics.FromImage(bmapBoth)
                gx.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                gx.DrawImage(bmapInfo, New Point(0, 0))
                gx.DrawImage(bmapMain, New Point(0, bmapInfo.Height))
                gx.Dispose()

                ' The page's graphics belong to the print controller, which ends the page with them.
                e.Graphics.DrawImage(bmapBoth, e.MarginBounds.Left, e.MarginBounds.Top)
            Else
                MsgBox("Failed to print chart")
            End If

            ' The whole chart goes on one page, so there is never a second page.
            e.HasMorePages = False
        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try
    End Sub

    Private Sub CopyChartToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyChartToClipboardToolStripMenuItem.Click
        'Copy the chart to the clipboard
        Dim bm As Bitmap

        bm = CopyCurrentChartToBitmap()
        ' The clipboard is cleared before the new image is placed on it.
        Clipboard.Clear()
        Clipboard.SetImage(bm)
    End Sub

    Public Sub DownloadIntradayPrice()
        'Add the Intraday data from Y! to the price data and redraw the charts
        Dim ip As New clsIntradayY, strResp As String
        Dim ThisPrice As clsPrice
        strResp = ip.GrabData("http://quote.yahoo.com/d/quotes.csv?s=@@@&f=omd1t1l1v&e=.csv", CurrentCode, ".ax")
        ' Any response starting with ERROR: leaves the data and charts untouched.
        If Not strResp.StartsWith("ERROR:") Then
            ThisPrice = ip.DataRowToPrice(strResp)
            ' The chart's own code replaces the row's ticker before the row is saved.
            ThisPrice.Ticker = CurrentCode
            Dim db As New clsEODDB
            db.AddPriceToDisk(ThisPrice, True)
            ' The refresh comes before the redraw so the charts pick up the newly saved price.
            PriceData.ForceRefresh()
            RedrawAllCharts(CurrentCode)
        End If
    End Sub

    Private Sub EditPriceDataInSpreadsheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditPriceDataInSpreadsheetToolStripMenuItem.Click
        Const FuncName As String = "EditPriceDataInSpreadheet"
        'If the user chooses to, this allows them to edit the data in a spreadsheet and then load it back in.

        Dim FName As String = "xyz.csv"
        Const FSep As Char = ","
        Dim AllDone As Boolean
        cFile.RunFile(FName)

        Do
            If MsgBox("Once you've closed the file, click OK to reimport the data, or cancel to discard any changes.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Dim strReq As String = ""
                ' A failed read is taken to mean the spreadsheet still holds the file, so the
                ' prompt repeats until the read succeeds or the user cancels.
                If cFile.ReadTextFile(FName, strReq, False) = False Then
                    MsgBox("You must close the csv file before attempting to reimport it.")
                    AllDone = False
                Else
                    AllDone = True
                End If
            Else
                AllDone = True
            End If
        Loop Until AllDone
        ' The temporary file is removed whether the user chose OK or Cancel.
        If cFile.FileExists(FName) Then cFile.EraseFile(FName)

    End Sub

    Private Sub CopyAllChartsToClipboadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyAllChartsToClipboadToolStripMenuItem.Click

        'For some reason it always copies the first chart and leaves the rest black the first time.
        Dim bm As Bitmap

        bm = CopyChartsToBitmap()
        Clipboard.Clear()
        Clipboard.SetImage(bm)
    End Sub

    Public Function CopyChartsToBitmap() As Bitmap
        'Copy all charts to a single bitmap
        Const FuncName As String = "CopyAllChartsToBitmap"
        Dim ThisChart As clsChart, ThisBitMap As Bitmap
        Dim bmapMain As Bitmap
        Dim bmapInfo As Bitmap
        Dim ChNo As Integer, ChartHeight As Integer, ChartWidth As Integer
        Dim gx As Graphics
        Dim YPos As Integer

        'Create a Bitmap combining the bitmap of all the charts
        'First work out the total height of the charts on the screen
        ChartHeight = 0

        ' Only the first ChartCount slots are stacked, because later slots hold inactive charts.
        ' Sizing uses the control heights and placement uses the image heights, so the two must
        ' match for the stack to fill the bitmap; e.g. two charts of 30 + 200 give 460 high, with
        ' the second info strip at y=230 and its main picture at y=260.
        For ChNo = 1 To ChartCount
            ThisChart = cCharts(ChNo - 1)
            ChartHeight += ThisChart.picFloat.Height + ThisChart.PB.Height
        Next
        ' The width comes from the current chart alone, so every chart is taken to be as wide as
        ' it.
        ChartWidth = cCh.PB.Width

        'Now create the final bitmap to be stitched together
        ThisBitMap = New Bitmap(ChartWidth, ChartHeight)
        gx = Graphics.FromImage(ThisBitMap)
        ' The background fill covers any area the chart images leave uncovered.
        gx.Clear(modLinesColours.BackgroundColour)

        YPos = 0
        For ChNo = 1 To ChartCount
            ThisChart = cCharts(ChNo - 1)
            bmapMain = CType(ThisChart.PB.Image, Bitmap)
            bmapInfo = CType(ThisChart.picFloat.Image, Bitmap)
            gx.DrawImage(bmapInfo, New Point(0, YPos))
            YPos += bmapInfo.Height
            gx.DrawImage(bmapMain, New Point(0, YPos))
            YPos += bmapMain.Height

        Next
        gx.Dispose()
        Return ThisBitMap
    End Function


    Public Function CopyCurrentChartToBitmap() As Bitmap
        Dim bmapMain As Bitmap
        Dim bmapInfo As Bitmap
        Dim bmapBoth As Bitmap
        Dim gx As Graphics

        bmapMain = CType(cCh.PB.Image, Bitmap)
        bmapInfo = CType(cCh.picFloat.Image, Bitmap)

        ' The info strip goes on top and the main picture below it, so the height is their sum and
        ' the width is the main picture's.
        bmapBoth = New Bitmap(bmapMain.Width, bmapMain.Height + bmapInfo.Height)

        gx = Graphics.FromImage(bmapBoth)
        gx.DrawImage(bmapInfo, New Point(0, 0))
        gx.DrawImage(bmapMain, New Point(0, bmapInfo.Height))
        gx.Dispose()

        Return bmapBoth

    End Function

    Private Sub EnableTrendLinesIfDrawingActive()
        'If we're drawing then turn trendlines on - otherwise the drawing disappears and may not reappear
        'depending on the chart/screen.
        If ShowDrawingToolsToolStripMenuItem.Checked Then
            If cCh IsNot Nothing Then
                cCh.ChartSettings.ShowTrendlines = True
            End If
        End If
    End Sub

    Private Sub SetDrawMode(ByVal NewDrawMode As DrawMode)
        'Sets the draw mode to DrawModeOff, DrawModeFib or DrawModeLine
        'The new drawmode is saved.
        'Save the drawmode and make sure the right button on the toolbar is selected

        Try
            ' eDrawmode is set before TickDrawButton because that method reads it to pick the
            ' button.
            eDrawmode = CType(NewDrawMode, eLineModes)
            For Each cht In cCharts
                If cht IsNot Nothing Then
                    cht.SetDrawMode(CType(NewDrawMode, eLineModes))
                End If
            Next
            TickDrawButton()

            cSettings.sSet("LineDrawMode", NewDrawMode)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub TickDrawButton()
        'Sets the correct button on the drawing palette as active
        Try
            'Switch everything off
            For Each k As ToolStripItem In ToolStripDrawing.Items
                ' The comparison ignores case. Any item whose name starts with tsbdraw must be a
                ' ToolStripButton, or the cast throws and is logged.
                If k.Name.ToLower.StartsWith("tsbdraw") Then
                    CType(k, ToolStripButton).Checked = False
                End If
            Next

            'Then switch one on
            Select Case eDrawmode
                Case eLineModes.eAPF
                    tsbDrawPitchfork.Checked = True
                Case eLineModes.eArc
                    tsbDrawArc.Checked = True
                Case eLineModes.eBox
                    tsbDrawBox.Checked = True
                Case eLineModes.eCircle
                    tsbDrawCircle.Checked = True
                Case eLineModes.eComment
                    tsbDrawText.Checked = True
                Case eLineModes.eEllipse
                    tsbDrawOval.Checked = True
                Case eLineModes.eFan
                    tsbDrawFan.Checked = True
                Case eLineModes.eHFib
                    tsbDrawHFib.Checked = True
                Case eLineModes.eInfinite
                    tsbDrawInfinite.Checked = True
                Case eLineModes.eLSQR
                    tsbDrawLSQR.Checked = True
                Case eLineModes.eParallel
                    tsbDrawParallel.Checked = True
                Case eLineModes.eFixedParallel
                    tsbDrawParallelFixed.Checked = True
                Case eLineModes.ePlain
                    tsbDrawLine.Checked = True
                Case eLineModes.eVFib
                    tsbDrawFib.Checked = True
                Case eLineModes.eTrough
                    tsbDrawTrough.Checked = True
                Case eLineModes.ePeak
                    tsbDrawPeak.Checked = True
                Case eLineModes.eTargets
                    tsbDrawTargets.Checked = True
            End Select

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub AfterChangingToolbars()
        'We changed the toolbar display - deal with it
        UpdateToolbarVisibility()
        ' Only active charts are redrawn. Inactive slots past ChartCount are left alone.
        For n = 0 To ChartCount - 1
            cCharts(n).Redraw("")   'Put the chart info back into the text window
        Next
    End Sub

    Private Sub tsbFibSetup_Click(sender As Object, e As EventArgs) Handles tsbFibSetup.Click
        Dim frm As New frmFibSetup

        frm.ShowDialog()
    End Sub

    Private Sub tsbDrawParallelFixed_Click(sender As Object, e As EventArgs) Handles tsbDrawParallelFixed.Click
        SetDrawMode(eLineModes.eFixedParallel)
    End Sub

    Private Sub tsbDrawPeak_Click(sender As Object, e As EventArgs) Handles tsbDrawPeak.Click
        SetDrawMode(eLineModes.ePeak)
    End Sub

    Private Sub tsbDrawTrough_Click(sender As Object, e As EventArgs) Handles tsbDrawTrough.Click
        SetDrawMode(eLineModes.eTrough)
    End Sub

    Private Sub tsbDrawTargets_Click(sender As Object, e As EventArgs) Handles tsbDrawTargets.Click
        SetDrawMode(eLineModes.eTargets)
    End Sub

    Public Sub ToggleInfoToolbar()
        'Toggles info toolbar on/off and redisplays
        ShowInfoBarsToolStripMenuItem.Checked = Not ShowInfoBarsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleLayoutToolbar()
        'Toggles layout toolbar on/off and redisplays
        ShowLayoutsToolStripMenuItem.Checked = Not ShowLayoutsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleDrawingToolbar()
        'Toggles drawing toolbar on/off and redisplays
        ShowDrawingToolsToolStripMenuItem.Checked = Not ShowDrawingToolsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleStatusToolbar()
        'Toggles status toolbar on/off and redisplays
        ShowStatusBarToolStripMenuItem.Checked = Not ShowStatusBarToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleAllToolbars()
        'Toggles ALL toolbars on/off and redisplays
        Dim all As Boolean

        all = True
        ' If either the status bar or the info bar is showing, every toolbar is hidden. Otherwise
        ' every toolbar is shown.
        If ShowStatusBarToolStripMenuItem.Checked Or ShowInfoBarsToolStripMenuItem.Checked Then
            all = False
        End If
        Show12FormulaBoxesToolStripMenuItem.Checked = all
        ShowStatusBarToolStripMenuItem.Checked = all
        ShowInfoBarsToolStripMenuItem.Checked = all

        ShowDrawingToolsToolStripMenuItem.Checked = all

        ' Paid-edition toolbars are switched only when registered, so the free edition never turns
        ' them on.
        If FCVar.Registered Then
            Show34FormulaBoxesToolStripMenuItem.Checked = all
            ShowDatePickerToolStripMenuItem.Checked = all
            ShowLayoutsToolStripMenuItem.Checked = all
            ShowHoldingsToolStripMenuItem.Checked = all
            ShowWatchlistsToolStripMenuItem.Checked = all
        End If

        AfterChangingToolbars()
    End Sub


    Public Sub IncreaseChartCount()
        Const FuncName As String = "IncreaseChartCount"

        If ChartCount >= FCSubs.MaxCharts Then
            If FCVar.Registered Then
                MsgBox(CType(7, String) & " is the maximum allowed.")
            Else
                MsgBox(CType(2, String) & " is the maximum number of chart windows allowed in FCharts SE. FCharts Pro allows " & CType(7, String) & ".")
            End If
            Exit Sub
        End If
        ' The count is raised before DisplayActiveChartWindows, which lays out windows from it.
        ChartCount += 1
        'This doesn't redisplay the actual charts just the placeholder windows and position them ready for the charts.
        DisplayActiveChartWindows()

        RepaintCharts()
    End Sub

    Public Sub DecreaseChartCount()
        'Try and remove from bottom
        DecreaseChartCount(ChartCount - 1)
    End Sub

    ''' <summary>
    ''' ChartToRemove is a zero-based slot in cCharts. At least one chart window always remains.
    ''' </summary>
    Public Sub DecreaseChartCount(ByVal ChartToRemove As Integer)
        Const FuncName As String = "DecreaseChartCount"
        Dim n As Integer
        Dim ChT As clsChart

        If ChartCount = 1 Then
            MsgBox("You can't remove the last chart window")
        Else
            If ChartToRemove = ChartCount - 1 Then
                'Trivial case
                ChartCount -= 1
                DisplayActiveChartWindows()
            Else
                ' The removed chart object is not discarded. The charts after it shift up one slot
                ' and it moves into the last slot, just past the new count; e.g. count 4 removing
                ' index 1 turns A,B,C,D into A,C,D,B with count 3.
                ChT = cCharts(ChartToRemove)
                For n = ChartToRemove To ChartCount - 2
                    cCharts(n) = cCharts(n + 1)
                Next
                cCharts(ChartCount - 1) = ChT
                ChartCount -= 1
                DisplayActiveChartWindows()
            End If
            RepaintCharts()
        End If
    End Sub

    Private Sub mnuAroon_Click(sender As Object, e As EventArgs) Handles mnuAroon.Click
        'Display an Aroon chart
        Try
            ' Only the current chart cCh changes type.
            cCh.ChartSettings.ChartType = eChartTypes.AroonType
            cCh.Redraw("")
        Catch ex As System.Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuAroonOsc_Click(sender As Object, e As EventArgs) Handles mnuAroonOsc.Click
        'Display an Aroon oscillator chart
        Try
            cCh.ChartSettings.ChartType = eChartTypes.AroonOscType
            cCh.Redraw("")
        Catch ex As System.Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuAddToWatch_Click(sender As Object, e As EventArgs) Handles mnuAddToWatch.Click

    End Sub


End Class
