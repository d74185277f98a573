' Handles the chart window's menu commands. These view or edit a price record, add news, toggle
' overlays and display settings, save chart images, export price and UDI data to text files, and
' move the current ticker between watchlists. DrawAllCharts is the main path: it normalises a
' ticker, offers to add unknown ones to the company database, and reloads price data only when the
' ticker changes. It then loads the saved layout on first use or redraws, and refreshes combos,
' menus and the title. Most handlers change shared state (settings, PriceData, the WLP watch
' filter, CurrentCompany) first and redraw afterwards. Every loop over cCharts stops at the first
' chart whose ChartIndex reaches ChartCount, so only in-use charts are touched.
Imports System.IO
Imports Lorbeto.Finance.Foundation.Indicators.IndicatorList
Imports System.Reflection

Partial Public Class frmChart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens the view/edit dialog for the record under the pointer on the active chart. It does so
    ''' only when that index lies between 0 and AbsoluteLastRecord, so a pointer outside the loaded
    ''' data does nothing.
    ''' </summary>
    Private Sub ViewEditPrice()

        ' Any runtime error is logged with this method's name, and execution carries on at the
        ' statement after the one that failed.
        On Error GoTo L0

        Dim Loc As Integer = cCharts(ActiveChart).PointedToRecord

        If Loc >= 0 And Loc <= PriceData.AbsoluteLastRecord Then

            Dim o As New frmViewEdit

            o.DisplayPrice(PriceData.Open(Loc), PriceData.High(Loc), PriceData.Low(Loc), PriceData.Close(Loc), PriceData.Volume(Loc), PriceData.OpenInterest(Loc), PriceData.DateOfTrade(Loc), PriceData.Intraday, CurrentCode)

            ' DetailsAltered is read after DisplayPrice returns. Cached prices are reloaded before
            ' the redraw so the edited values appear on every chart.
            If o.DetailsAltered Then
                PriceData.ForceRefresh()
                RedrawAllCharts(CurrentCode)
            End If

            o = Nothing
        End If

        Exit Sub
        L0:

        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Picks the date a new news item is attached to, then redraws so the item shows. Record 0
    ''' counts as no selection: with records loaded and the pointer at 0, the date of
    ''' AbsoluteLastRecord is used. With nothing loaded, today's date is used.
    ''' </summary>
    Private Sub mnuAddNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddNews.Click
        On Error GoTo L0

        Dim NewsDate As Date
        Dim LastClickedRecord As Integer
        LastClickedRecord = cCharts(ActiveChart).PointedToRecord

        If PriceData.NumberLoaded > 0 Then
            If LastClickedRecord <> 0 Then
                NewsDate = PriceData.DateOfTrade(LastClickedRecord)
            Else
                NewsDate = PriceData.DateOfTrade(PriceData.AbsoluteLastRecord)
            End If
        Else
            NewsDate = Now.Date
        End If

        cNews.EnterNewsItem(CurrentCode, NewsDate)
        DrawAllCharts(CurrentCode)
        Exit Sub
        L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Menu entry point; all work is in ShowUDIEditor.
    ''' </summary>
    Private Sub mnuEditUDI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UDISettingsToolStripMenuItem.Click

        ShowUDIEditor()

    End Sub

    ''' <summary>
    ''' Shows the UDI editor modally for this chart's ID. Only an OK result forces a price reload
    ''' and a full redraw; cancelling leaves data and charts as they were.
    ''' </summary>
    Private Sub ShowUDIEditor()

        Dim UDIForm As frmUDI = New frmUDI()

        UDIForm.ChartID = CInt(mvarID)
        Dim ReturnDetails As DialogResult = UDIForm.ShowDialog()

        If ReturnDetails = System.Windows.Forms.DialogResult.OK Then
            PriceData.ForceRefresh()
            DrawAllCharts(CurrentCode)
        End If

    End Sub

    ''' <summary>
    ''' Flips one overlay on cCh between active and inactive. ForceMulti only matters when
    ''' activating. The redraw follows either way, so the chart matches the new overlay set.
    ''' </summary>
    Private Sub ToggleIndicator(ByVal Indicator As eOverlays, ByVal ForceMulti As Boolean)

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(Indicator) Then
                    .DeactivateOverlay(Indicator)
                Else
                    .ActivateOverlay(Indicator, ForceMulti)
                End If
            End With
            RedrawCharts(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub




    ''' <summary>
    ''' Flips the BoldPriceDetails setting, which counts as False when absent, and keeps the menu
    ''' tick in step with it. A full redraw applies the new font weight.
    ''' </summary>
    Private Sub ToggleFloatFont()

        On Error GoTo L0

        If cSettings.sGet("BoldPriceDetails", False) Then
            cSettings.sSet("BoldPriceDetails", False)
            tsmSetFloatWinBold.Checked = False
        Else
            cSettings.sSet("BoldPriceDetails", True)
            tsmSetFloatWinBold.Checked = True
        End If

        DrawAllCharts(CurrentCode)
        Exit Sub
        L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub


    ''' <summary>
    ''' Flips MACDMultiColour. Because it counts as True when unset, the first click turns
    ''' multi-colour off. Only cCh is redrawn, not every chart.
    ''' </summary>
    Private Sub mnuMacdColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMACDColour.Click

        Try
            If cSettings.sGet("MACDMultiColour", True) Then
                cSettings.sSet("MACDMultiColour", False)
            Else
                cSettings.sSet("MACDMultiColour", True)
            End If

            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Always sets cCh to the MMA chart type; clicking again does not switch back.
    ''' </summary>
    Private Sub mnuGuppyMMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGuppyMMA.Click

        Try
            cCh.ChartSettings.ChartType = eChartTypes.MMATYPE
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Marks price data for reload without redrawing; RefreshAndDraw pairs this with a redraw.
    ''' </summary>
    Public Sub ForceRefreshAll()

        PriceData.ForceRefresh()

    End Sub

    ''' <summary>
    ''' The menu tick is the stored state; AfterChangingToolbars reads it to rearrange the window.
    ''' </summary>
    Private Sub Show12BoxesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show12FormulaBoxesToolStripMenuItem.Click

        Show12FormulaBoxesToolStripMenuItem.Checked = Not (Show12FormulaBoxesToolStripMenuItem.Checked)
        AfterChangingToolbars()

    End Sub


    Private Sub mnuData_Click(sender As System.Object, e As System.EventArgs) Handles mnuData.Click

    End Sub

    ''' <summary>
    ''' Cancels zoom on each in-use chart. The early exit assumes cCharts is ordered by ChartIndex.
    ''' </summary>
    Public Sub CancelZoom()

        For Each c In cCharts
            If c.ChartIndex >= ChartCount Then Exit For
            c.CancelZoom()
        Next

    End Sub


    ''' <summary>
    ''' Asks for an output file, suggesting DATAPATH and the cleaned ticker plus "_chart.png". An
    ''' empty return means the user cancelled, so nothing is written.
    ''' </summary>
    Private Sub mnuMainSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainSave.Click

        On Error GoTo L0

        Dim mySaveAs As String

        mySaveAs = cFileSel.GetOutputFilename("SAVING Chart Image", DATAPATH, CleanStockCode(CurrentCode) & "_chart.png", "*.png")

        If mySaveAs <> "" Then
            SaveChart(mySaveAs, System.Drawing.Imaging.ImageFormat.Png)
            MsgBox("Chart saved as " & mySaveAs)
        End If

        Exit Sub
        L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Saves only the current chart's bitmap to the given file. Errors are logged here and not
    ''' raised, so callers such as mnuMainSave still show their success message.
    ''' </summary>
    Public Sub SaveChart(ByVal OutputFile As String, ByVal Format As Imaging.ImageFormat)

        Try
            CopyCurrentChartToBitmap.Save(OutputFile, Format)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Writes to OUTPUT_PATH under a fixed name built from the cleaned ticker, e.g. OUTPUT_PATH
    ''' combined with ABC_chart.png for ticker ABC. The name keeps the .png ending whatever Format
    ''' is.
    ''' </summary>
    Public Sub SaveChart(ByVal Format As Imaging.ImageFormat)

        Try

            Dim mySaveAs As String

            mySaveAs = Path.Combine(OUTPUT_PATH, CleanStockCode(CurrentCode) & "_chart.png")

            CopyCurrentChartToBitmap.Save(mySaveAs, Format)

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Like SaveChart, but CopyChartsToBitmap combines all charts into one image before saving.
    ''' </summary>
    Public Sub SaveAllCharts(ByVal OutputFile As String, ByVal Format As Imaging.ImageFormat)

        Try
            CopyChartsToBitmap.Save(OutputFile, Format)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same file name as SaveChart(Format), so whichever of the two runs last for a
    ''' ticker replaces the other's image.
    ''' </summary>
    Public Sub SaveAllCharts(ByVal Format As Imaging.ImageFormat)

        Try

            Dim mySaveAs As String

            mySaveAs = Path.Combine(OUTPUT_PATH, CleanStockCode(CurrentCode) & "_chart.png")

            CopyChartsToBitmap.Save(mySaveAs, Format)

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub


    Private Sub mnuDeleteThisStock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteThisStock.Click

        DeleteThisStock()

    End Sub

    ''' <summary>
    ''' Toggles the tick, then lets AfterChangingToolbars show or hide the status bar to match.
    ''' </summary>
    Private Sub ShowStatusBarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowStatusBarToolStripMenuItem.Click

        ShowStatusBarToolStripMenuItem.Checked = Not (ShowStatusBarToolStripMenuItem.Checked)
        AfterChangingToolbars()

    End Sub

    Public Sub DrawAllCharts()
        DrawAllCharts(CurrentCode)
    End Sub

    ''' <summary>
    ''' Its return value is set to True before any exit point and never changed. Callers learn
    ''' nothing from it about whether drawing happened.
    ''' </summary>
    Public Function DrawAllCharts(ByVal Ticker As String) As Boolean

        FirstSetup()

        ' Cleared first. If the user declines to add an unknown ticker, the function exits with no
        ' current company and an empty hidden code.
        CurrentCompany = Nothing
        mvarCurrentCodeHidden = ""

        DrawAllCharts = True

        Dim Result As Integer
        Dim cd As String = ""

        StoreNewFormula()

        ' Clears each in-use chart's click state before the new ticker's data is drawn.
        For Each c In cCharts
            If c.ChartIndex >= ChartCount Then Exit For
            c.ResetMouseClickVars()
        Next

        ' Normalises input, e.g. " abc " becomes "ABC", so comparisons with stored tickers ignore
        ' case and padding.
        cd = Ticker.Trim().ToUpper()

        BusyMouse()


        ' A clean start is an empty ticker with watch ID 0 and rating 0. In that case the first
        ' ticker of the current watchlist is used and shown in the code box.
        If cd = "" AndAlso WLP.WatchID = 0 And WLP.Rating = 0 Then 'Clean start 

            cd = WL.FirstTicker
            cmbCode.Text = cd
            ' TICKER WILL BE "" IF EMPTY COMPANY FILE
        End If

        ' Reached when no ticker was given, or the watchlist had none to offer.
        If cd = "" Then 'ie. no records yet

            NoRecords(WLP.WatchID, WLP.Rating)
            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

            Try
                ' Title precedence: a fixed date span, then a set end date, then the registration
                ' text. Unregistered copies always get the fixed upgrade title.
                If Registered Then
                    If FixedDateSpan Then
                        Me.Text = CurrentCode & " - Chart between " & cDateSubs.ShortFormatDate(cCh.FixedDateStart) & " and " & cDateSubs.ShortFormatDate(cCh.FixedDateEnd) & " (Press ESC or middle mouse button to zoom back out)"
                    ElseIf EndDateSet Then
                        Me.Text = CurrentCode & " - Chart to " & cDateSubs.ShortFormatDate(PriceData.DateOfTrade(cCh.FixedLastRecord)) & " (Press ESC or middle mouse button to zoom back out)"
                    Else
                        Me.Text = "This copy of FCPro is registered to " & FCVar.RegName
                    End If
                Else
                    Me.Text = "FCharts SE - Upgrade to FCharts PRO at www.lorbeto.com"
                End If
            Catch ex As Exception
                cLog.AddAction(ex, MethodBase.GetCurrentMethod)
            End Try

            DisableWatchMenus()

        Else

            ' The prompt defaults to No. Yes adds the ticker, writes the whole company database to
            ' its XML file and refills the combos. No restores the cursor and leaves without
            ' drawing.
            If FCVar.cCo.TickerExists(cd) = False Then

                NormalMouse()
                Result = MsgBox("'" & cd & "' is not in the database.  Do you want to add it?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)

                Try

                    If Result = MsgBoxResult.Yes Then
                        FCVar.cCo.AddTicker(cd)
                        FCVar.CoDB.WriteDatabase(FCVar.cCo, XML_COMPANY_FILENAME)
                        FillCombos()
                    Else
                        NormalMouse()
                        Exit Function
                    End If

                Catch ex As Exception
                    cLog.AddAction(ex, MethodBase.GetCurrentMethod)
                End Try

            End If

            ' Reload is forced only on a ticker change. Redrawing ABC while ABC is loaded reuses
            ' its data; switching to XYZ forces a reload.
            If cd <> PriceData.Ticker Then
                PriceData.ForceRefresh()
            End If

            ' ChangeTicker is raised before CurrentCompany is set, so handlers see the new code
            ' while the company reference is still empty.
            RaiseEvent ChangeTicker(cd)

            mvarCurrentCodeHidden = cd
            CurrentCompany = cCo.CompanyByCode(cd)

            'Set Fixed Scale
            chkFixedScale.Checked = CurrentCompany.FixedScale
            ' The company's stored fixed-scale choice and bounds are copied into the controls for
            ' each ticker.
            txtFixedLower.Text = CurrentCompany.FixedLowerScale
            txtFixedUpper.Text = CurrentCompany.FixedUpperScale

            'News
            If CurrentCompany.AnyNews Then
                SuppressNews = False
            Else
                SuppressNews = True
            End If

            If Trim(CurrentCompany.Ticker) <> "" Then

                Try

                    ' The saved layout is loaded only on the first draw; later draws redraw using
                    ' the current layout. Any failure is shown to the user and ends the function
                    ' before watchlist, menu and title updates run.
                    If LayoutLoaded = False Then
                        'Usually when first opened the program, 
                        ' load the saved layout into the window
                        LoadLayout(LayoutName)
                        RedrawExistingChartsUsingLayout()
                    Else
                        RedrawAllCharts(cd)
                    End If

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Function

                End Try

                'check we're showing correctly, e.g if removing stock etc
                If CurrentCompany.InWatchByID(WLP.WatchID) = False Then
                    WLP.WatchID = FirstWatch2(CurrentCompany)
                    WL.CreateFilter(WLP)
                End If
                WL.ChangeCurrentTo(cd)
                UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)
                If Registered Then

                    Try
                        ' A sector of "-" means none is defined, so sector comparison is disabled
                        ' and the menu text says why.
                        If CurrentCompany.Sector = "-" Then
                            Me.mnuCompareWithSector.Enabled = False
                            Me.mnuCompareWithSector.Text = "Define Sector First"
                        Else
                            Me.mnuCompareWithSector.Enabled = True
                            Me.mnuCompareWithSector.Text = "Compare with Sector"
                        End If
                    Catch ex As Exception
                        cLog.AddAction(ex, MethodBase.GetCurrentMethod)
                    End Try

                End If
                EnableWatchMenus()

            Else

                Try
                    ' A company record with a blank ticker gets a message on the charts, cleared
                    ' price data and disabled watch menus.
                    ChartMessage("Unknown stock code")
                    PriceData.ClearAll()
                Catch ex As Exception
                    cLog.AddAction(ex, MethodBase.GetCurrentMethod)
                End Try
                DisableWatchMenus()
            End If

            NormalMouse()

            UpdateWindowTitle()

            If Registered Then

                Try
                    ToolTip1.SetToolTip(picStatus, "")
                Catch ex As Exception
                    cLog.AddAction(ex, MethodBase.GetCurrentMethod)
                End Try

            End If

            UpdateCodeboxColours()

        End If

    End Function

    ''' <summary>
    ''' Applies the background colour to every in-use chart and both colours to formula boxes 0 to 3
    ''' only.
    ''' </summary>
    Private Sub SetColors()

        Try

            Dim I As Integer

            For I = 0 To ChartCount - 1
                cCharts(I).PB.BackColor = BackgroundColour
            Next I

            Dim j As Integer

            For j = 0 To 3
                txtFormula(j).BackColor = BackgroundColour
                txtFormula(j).ForeColor = ForegroundColour
            Next j

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub


    ''' <summary>
    ''' Writes every loaded record to DATAPATH with the cleaned ticker plus ".txt". Intraday data
    ''' gets a header line, an "I" period column and a yyyyMMdd,HH:mm timestamp. Daily data has no
    ''' header and a yyyyMMdd date.
    ''' </summary>
    Private Sub mnuExportEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportEOD.Click

        On Error GoTo L0

        If PriceData.Numberloaded > 0 Then

            Dim myFileName As String
            Dim myOutput As StreamWriter
            Dim myStockCode As String
            Dim I As Integer

            myStockCode = PriceData.StockCode
            myStockCode = CleanStockCode(myStockCode)
            myFileName = Path.Combine(DATAPATH, myStockCode & ".txt")

            myOutput = cFile.CreateOutputAsciiFile(myFileName)

            ' Writing goes ahead only if CreateOutputAsciiFile returned a writer.
            If myOutput Is Nothing <> True Then

                If PriceData.Intraday Then
                    myOutput.WriteLine("<ticker>,<per>,<date>,<time>,<open>,<high>,<low>,<close>,<vol>")
                End If

                For I = 0 To PriceData.AbsoluteLastRecord

                    myOutput.Write(PriceData.StockCode & ",")

                    If PriceData.Intraday Then
                        myOutput.Write("I,")
                        myOutput.Write(Format(PriceData.DateOfTrade(I), "yyyyMMdd,HH:mm") & ",")
                    Else
                        myOutput.Write(Format(PriceData.DateOfTrade(I), "yyyyMMdd") & ",")
                    End If
                    ' Commas are turned into dots so locales with a decimal comma still give one
                    ' value per field; 12,5 is written as 12.5. Volume is written without this
                    ' replacement.
                    myOutput.Write(Replace(Format(PriceData.Open(I), ""), ",", ".") & ",")
                    myOutput.Write(Replace(Format(PriceData.High(I), ""), ",", ".") & ",")
                    myOutput.Write(Replace(Format(PriceData.Low(I), ""), ",", ".") & ",")
                    myOutput.Write(Replace(Format(PriceData.Close(I), ""), ",", ".") & ",")

                    myOutput.WriteLine(Format(PriceData.Volume(I), ""))

                Next

                myOutput.Close()
                MsgBox("Data exported to " & myFileName)

            Else
                MsgBox("Unable to create file " & myFileName)
            End If

        End If

        Exit Sub
        L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub


    ''' <summary>
    ''' Reloads prices with the current span and frequency before exporting, so the UDI values
    ''' written match the latest data.
    ''' </summary>
    Private Sub mnuExportUDI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportUDI.Click

        On Error GoTo L0

        If PriceData.Numberloaded = 0 Then
            MsgBox("Please display a chart first")
            Exit Sub
        End If

        Dim I As Integer, J As Integer
        Dim myFileName As String
        Dim myOutput As StreamWriter
        Dim MyStockCode As String
        Dim span As eSpan = PriceData.Span
        Dim frequency As eFrequency = PriceData.Frequency


        PriceData.ForceRefresh()
        PriceData.LoadPrices(PriceData.StockCode, frequency, span)

        MyStockCode = PriceData.StockCode
        MyStockCode = CleanStockCode(MyStockCode)
        myFileName = Path.Combine(DATAPATH, MyStockCode & "_UDI.txt")

        myOutput = cFile.CreateOutputAsciiFile(myFileName)

        If myOutput Is Nothing <> True Then

            ' Each line holds the date, then UDI1 to UDI(MAX_UDI) separated by commas, with the
            ' last value ending the line. With MAX_UDI of 10 that gives 11 fields. Values pass
            ' through MyRound, and the date uses its default string form.
            For I = 0 To PriceData.AbsoluteLastRecord

                myOutput.Write(PriceData.DateOfTrade(I) & ",")

                For J = 1 To MAX_UDI() - 1
                    myOutput.Write(MyRound(PriceData.UDI("UDI" & J, I)) & ",")
                Next J

                myOutput.WriteLine(MyRound(PriceData.UDI("UDI" & MAX_UDI(), I)))

            Next

            myOutput.Close()
            MsgBox("Data exported to " & myFileName)

        Else
            MsgBox("Unable to create file " & myFileName)
        End If

        Exit Sub
        L0:
        ' Error 55 is Visual Basic's file-already-open error, reported here as the file being in
        ' use.
        If Err.Number = 55 Then
            MsgBox("Cannot write file. Please ensure " & MyStockCode & "_UDI.txt is not in use by another program.")
        Else
            ' Any other error goes to the error dialog and the method ends.
            cShowError.ShowErrObj(Err(), MethodBase.GetCurrentMethod, "index.htm")
            Exit Sub
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Opens the split dialog pre-filled with the ticker and the pointed record's date. Nothing is
    ''' refreshed or redrawn afterwards here.
    ''' </summary>
    Private Sub mnuStockSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStockSplit.Click

        Dim Loc As Integer = cCharts(ActiveChart).PointedToRecord

        If Loc >= 0 And Loc <= PriceData.AbsoluteLastRecord Then

            Dim o As New frmSplits
            o.txtSplitCode.Text = CurrentCode
            o.lblSplitDate.Text = cDateSubs.ShortFormatDate(PriceData.DateOfTrade(Loc))

            o.ShowDialog()

        End If

    End Sub

    Public Sub RefreshAndDraw()
        ForceRefreshAll()
        RedrawAllCharts(CurrentCode)
    End Sub

    ''' <summary>
    ''' Restores the ticker last viewed in the current layout and rebuilds the watch filter, without
    ''' drawing.
    ''' </summary>
    Public Sub SetToLastTickerUsed()

        mvarCurrentCodeHidden = cLayouts(LayoutID).LastTickerViewed
        WL.CreateFilter(WLP)

    End Sub

    ''' <summary>
    ''' The reset-zoom button is set for each chart. The code box colours are overwritten on every
    ''' pass, so the last in-use chart decides them: with three charts and only the last one zoomed,
    ''' the box turns blue.
    ''' </summary>
    Private Sub UpdateCodeboxColours()

        For Each c In cCharts
            If c.ChartIndex >= ChartCount Then Exit For
            If EndDateSet Or c.FixedDateSpan = True Then
                CodeBoxBackColour = BlueInk
                CodeBoxForeColour = WhiteInk
                c.ShowResetZoomButton()
            Else
                c.HideResetZoomButton()
                CodeBoxBackColour = System.Drawing.SystemColors.Window
                CodeBoxForeColour = System.Drawing.SystemColors.WindowText
            End If
        Next

    End Sub


    ''' <summary>
    ''' The next ticker is looked up in the unchanged filter, so it is the one after the removed
    ''' company. An empty result means the company was last: the view stays on it and switches to
    ''' its first watch.
    ''' </summary>
    Private Sub RemovefromWatch(ByVal WatchID As Integer)

        CurrentCompany.RemoveFromWatchByID(WatchID)

        Dim t As String = WL.NextTicker(CurrentCompany.Ticker)

        'means it was the last item
        If t = "" Then
            t = CurrentCompany.Ticker
            WLP.WatchID = FirstWatch2(CurrentCompany)
        End If

        WL.CreateFilter(WLP)
        WL.ChangeCurrentTo(t)
        RaiseEvent ChangeTicker(t)

        UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

        DrawAllCharts(t)

    End Sub

    ''' <summary>
    ''' If no next ticker exists, the watch ID is reset and DrawAllCharts gets an empty ticker,
    ''' taking its no-ticker branches. Here the combos are updated after the draw, not before.
    ''' </summary>
    Private Sub RemovefromAllWatch()

        CurrentCompany.RemoveFromAllWatchlists()

        Dim t As String = WL.NextTicker(CurrentCode)

        If t = "" Then

            WLP.WatchID = FirstWatch2(CurrentCompany)

        End If

        RaiseEvent ChangeTicker(t)
        DrawAllCharts(t)

        UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

    End Sub

    ''' <summary>
    ''' The watch ID comes from the sender's Tag through late binding, so the sender must carry a
    ''' numeric Tag.
    ''' </summary>
    Private Sub ctxAddToWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try
            Dim WatchID As Integer = eventSender.tag
            CurrentCompany.AddToWatchByID(WatchID)
            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

        Catch ex As Exception
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        End Try

    End Sub


    Private Sub ctxMoveToWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try
            Dim WatchID As Integer = eventSender.tag
            ' The target is the next ticker, falling back to the list's first. The second empty
            ' check covers a list with no tickers at all, when the view stays on the moved
            ' company.
            Dim t As String = WL.NextTicker(CurrentCode)

            'means it was the last item
            If t = "" Then
                t = WL.FirstTicker
            End If

            CurrentCompany.AddToWatchByID(WatchID)
            ' Adds to the chosen watch before removing from the watch currently filtered on;
            ' errors in this handler are discarded.
            cCo.CompanyByCode(CurrentCode).RemoveFromWatchByID(WLP.WatchID)

            If t = "" Then
                WLP.WatchID = FirstWatch2(CurrentCompany)
                t = CurrentCompany.Ticker
            End If

            WL.CreateFilter(WLP)

            DrawAllCharts(t)
            RaiseEvent ChangeTicker(t)

            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Wipes every in-use chart but prints the centred message only on the first one.
    ''' </summary>
    Private Sub ChartMessage(ByVal ToShow As String)

        Try
            Dim I As Integer

            For I = 0 To ChartCount - 1
                cCharts(I).Wipe()
            Next I

            Dim cDraw As New clsDraw("Times New Roman", 12)
            cDraw.PrintDeadCenter(cCharts(0).PB, ToShow, True, 12, ForegroundColour, 0)

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub


    Public Sub ParseClickedWatch()

    End Sub

    Private Sub mnuDataSheet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cLog.AddAction("Stub", MethodBase.GetCurrentMethod)
    End Sub

    Private Sub ShowChartHelp(ByVal ChartNumber As Integer, ByVal ChartType As Integer)
        cLog.AddAction("Stub", MethodBase.GetCurrentMethod)
    End Sub

End Class
