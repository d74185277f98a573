Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The formula library, the scanner and the trade tester's engine, each on a fresh database in a
''' temporary folder. The program runs unregistered (SE) here, as it does for every user.
''' </summary>
<Collection("Database")>
Public Class FormsTests
    Inherits TempDatabase

    ''' <summary>
    ''' Runs the picker twice: the first OK stores the description of the picked formula in
    ''' settings, and the second shows how the next picker reads that description back into the
    ''' frame of box 0.
    ''' </summary>
    <Fact>
    Public Sub FormulaPickerOKKeepsTheDescriptionOfEachBox()
        SaveFormula("Rising", "Close above yesterday", "close > close[1]", 0, False)
        ' Pick1and2 shows the picker modally, so the Shown handler is what drives the dialog. It
        ' picks "Rising" in box 0 and presses OK before the modal loop returns.
        Using Picker As New frmFormulaPicker
            AddHandler Picker.Shown, Sub()
                                         Picker._cmbPicker_0.SelectedItem = "Rising"
                                         Picker.cmdOK.PerformClick()
                                     End Sub
            Picker.Pick1and2()
        End Using
        Assert.Equal("Close above yesterday", cSettings.sGet("FormulaDesc0", ""))

        Using Picker As New frmFormulaPicker
            ' Nothing is picked this time, so OK must keep what the first run stored and not clear
            ' it.
            AddHandler Picker.Shown, Sub() Picker.cmdOK.PerformClick()
            Picker.Pick1and2()
            Assert.Equal("Close above yesterday", Picker._Frame1_0.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AFormulaSavedOnTwoLinesLoadsWhole()
        ' Both the description and the formula text hold a CRLF, and the type index is 3, so the
        ' load below shows how each field comes back.
        SaveFormula("Two lines", "Close above" & vbCrLf & "yesterday", "close > close[1]" & vbCrLf & "and volume > 0", 3, False)
        Dim Desc As String = "", Formula As String = "", Index As Integer
        LoadFormula("Two lines", Desc, Formula, Index)
        ' Each line break comes back as one space, so the two lines join into one formula.
        Assert.Equal("close > close[1] and volume > 0", Formula)
        Assert.Equal("Close above yesterday", Desc)
        Assert.Equal(3, Index)
    End Sub

    <Fact>
    Public Sub FormulaListAddsAndDeletesAFormulaInFormulaeXml()
        Using fList As New frmFormulaList
            Dim Saved As Integer
            ' Counts FormulaSaved events. Storing and deleting each raise one, so the total is 2.
            AddHandler fList.FormulaSaved, Sub() Saved += 1
            Dim NewF As clsFormula = fList.NewFormula()
            fList.StoreFormula(NewF, "Above EMA", "Close above the first EMA", "close > ema1")

            ' A separate clsFormulae is reloaded from FORMULA_DB_FILE after each change, so the
            ' checks read the file on disk and not the form's copy in memory.
            Dim OnDisk As New clsFormulae
            OnDisk.Load(FORMULA_DB_FILE)
            Assert.Equal("Above EMA", OnDisk(NewF.ID).Name)
            Assert.Equal("close > ema1", OnDisk(NewF.ID).Text)

            fList.DeleteFormula(NewF.ID)
            OnDisk.Load(FORMULA_DB_FILE)
            Assert.False(OnDisk.Contains(NewF.ID))
            Assert.Equal(2, Saved)
        End Using
    End Sub

    <Fact>
    Public Sub ScannerSortsTwoTickersByItsBuyFormula()
        ' Both fall for 59 days; on the last day AAA jumps above its EMA, the SE scan's buy signal
        ' (condition 1). BBB never buys, so it has nothing to sell either.
        Dim Falling(58) As Double
        ' Closes fall by 0.1 a day, from 20 at i = 0 to 14.2 at i = 58. AAA's last close of 25
        ' lifts it above its EMA, and BBB's 14 keeps it falling.
        For i As Integer = 0 To 58
            Falling(i) = 20 - i * 0.1
        Next
        WritePrices(New clsEODDB, "AAA", Falling.Concat({25.0}).ToArray)
        WritePrices(New clsEODDB, "BBB", Falling.Concat({14.0}).ToArray)
        ' Watchlist 0 is every company.
        cSettings.DeleteASet("ScanWatchID")
        cSettings.AddToSet("ScanWatchID", 0)

        Using fScan As New frmScanner
            Dim Finished As Boolean
            AddHandler fScan.FinishedScan, Sub() Finished = True
            fScan.Show()
            fScan.cmdStartScanning.PerformClick()
            Dim GiveUp As Date = Now.AddSeconds(60)
            ' The scan runs while messages are pumped. The loop waits until FinishedScan has fired
            ' and the start button is enabled again, and gives up after 60 seconds so that a hung
            ' scan fails the test.
            Do While Not (Finished And fScan.cmdStartScanning.Enabled) And Now < GiveUp
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop

            Assert.True(Finished)
            ' Tree nodes are found by ticker, and the heading node each one sits under is compared
            ' by name. AAA's heading name only has to begin with the expected text, while BBB's
            ' must match exactly.
            Assert.StartsWith("0_HEADING_A", fScan.TreeView1.Nodes.Find("AAA", True)(0).Parent.Name)
            Assert.Equal("0_HEADING_E", fScan.TreeView1.Nodes.Find("BBB", True)(0).Parent.Name)
        End Using
    End Sub

    <Fact>
    Public Sub DialogHiddenOverADialogLeavesTheOneUnderItWorking()
        ' Under Mono a dialog ended by Hide leaves what it disabled disabled; the program's Idle
        ' handler enables it again.
        Dim App As Object = Activator.CreateInstance(GetType(frmMain).Assembly.GetType("FCharts2.My.MyApplication"), True)
        ' EnableFormsAfterHiddenDialog is a non-public handler of the application class. It is
        ' reached by reflection and called with a null sender and empty event args, as the Idle
        ' event would call it.
        Dim EnableForms As Action = Sub() App.GetType.GetMethod("EnableFormsAfterHiddenDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(App, {Nothing, EventArgs.Empty})
        Using Main As New Form, Picker As New Form, Entry As New Form
            Dim PickerEnabled As Boolean
            ' Entry hides itself as soon as it is shown, which ends its ShowDialog by Hide instead
            ' of by a DialogResult.
            AddHandler Entry.Shown, Sub() Entry.Hide()
            ' Order matters here. Main is disabled by Picker's modal loop, and Picker by Entry's.
            ' Once Entry has been hidden and the handler has run, Picker's Enabled is recorded.
            ' Picker is then hidden so that Picker.ShowDialog returns.
            AddHandler Picker.Shown, Sub()
                                         Entry.ShowDialog()
                                         EnableForms()
                                         PickerEnabled = Picker.Enabled
                                         Picker.Hide()
                                     End Sub
            Main.Show()
            Picker.ShowDialog()
            EnableForms()
            Assert.True(PickerEnabled)
            Assert.True(Main.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Records what clsTTCalc reports through its events. It must be created before the calculation
    ''' starts, or the rows and totals raised during the run would be missed. The brokerage total
    ''' passed to Results is not kept.
    ''' </summary>
    Private Class TesterResults
        Public Rows As New List(Of String)
        Public Entries, Exits, Buys, Sells As Integer
        Public Net As Double
        Public Finished As Boolean

        Public Sub New(Calc As clsTTCalc)
            AddHandler Calc.AddListItem, Sub(ByRef LI As ListViewItem) Rows.Add(LI.Text)
            AddHandler Calc.Results, Sub(E As Integer, X As Integer, B As Integer, S As Integer, Brokerage As Double, N As Double)
                                         Entries = E : Exits = X : Buys = B : Sells = S : Net = N
                                     End Sub
            AddHandler Calc.Finished, Sub() Finished = True
        End Sub
    End Class

    <Fact>
    Public Sub TradeTesterTradesAnEntryAndAnExitFormula()
        ' Closes are 10, 10, 12, 14, 11, 10, 13, 15, 16, 16. With a position size of 1200, the
        ' first buy at 12 is 1200 / 12 = 100 shares. The second buy is at 13, giving 92 shares.
        Dim FirstDay As Date = WritePrices(New clsEODDB, "TTT", 10, 10, 12, 14, 11, 10, 13, 15, 16, 16)
        cSettings.sSet("PositionSize", 1200)
        cSettings.sSet("Brokerage", 10)

        Dim Settings As New clsTTSettings
        Settings.Formula(0) = "close > 11"
        Settings.Formula(1) = "close < 12"
        Settings.Scan1and2 = True
        Settings.ScanSpecificTicker = True
        Settings.SpecificTicker = "TTT"
        Settings.Frequency = eFrequency.pDAY
        Settings.UseWhichEntry = ePrice.SameDayClose
        Settings.UseWhichExit = ePrice.SameDayClose
        Settings.StartDate = FirstDay
        Settings.EndDate = Today
        ' With alternate pairs, the entry formula only buys again after a sell. So the closes of
        ' 14, 15 and 16 add no rows while a position is held.
        Settings.AlternatePairs = True

        Dim Calc As New clsTTCalc
        Dim Got As New TesterResults(Calc)
        Calc.ManualRecalc(Settings)

        ' Buy 100 at 12, sell at 11: -100 - 20 brokerage. Buy 92 at 13 (1196), still held at the
        ' last close of 16 (1472): +276 - 20.
        Assert.True(Got.Finished)
        ' The last row values the open position at the final close instead of recording a sell.
        Assert.Equal({"TTT buy (1)", "TTT sell (2)", "TTT buy (1)", "TTT last close"}, Got.Rows.ToArray)
        Assert.Equal(2, Got.Entries)
        Assert.Equal(1, Got.Exits)
        ' Buys and Sells are the totals of the trades' values. Sells include the 1472 that the
        ' still-held 92 shares are worth at the last close.
        Assert.Equal(1200 + 1196, Got.Buys)
        Assert.Equal(1100 + 1472, Got.Sells)
        Assert.Equal(-120 + 256, Got.Net, 6)
    End Sub

    <Fact>
    Public Sub TradeTesterTradesTheScannersResultsFile()
        cSettings.sSet("PositionSize", 1000)
        cSettings.sSet("Brokerage", 0)
        Dim LogFile As String = Path.Combine(SCAN_RESULTS_PATH, "Scan Results.csv")
        ' Writes a results file in the scanner's layout: a header, then rows of match, ticker,
        ' date and close. Dates are written with ToShortDateString, so they follow the current
        ' culture, as the reader expects. "(1)" buys, "(2)" sells and "(LC)" values what is held
        ' at the last close.
        File.WriteAllLines(LogFile, {"Match, Ticker, Date, Close",
            "(1),XYZ," & Today.AddDays(-3).ToShortDateString & ",10",
            "(2),XYZ," & Today.AddDays(-2).ToShortDateString & ",12",
            "(1),XYZ," & Today.AddDays(-1).ToShortDateString & ",20",
            "(LC),XYZ," & Today.ToShortDateString & ",25"})

        Dim Calc As New clsTTCalc
        Dim Got As New TesterResults(Calc)
        ' Reading the log only collects trade events for the ten-day window. DisplayTrades then
        ' raises the rows and totals that TesterResults records.
        Calc.FillTTEventsFromScanlog(LogFile, Today.AddDays(-10), Today)
        Calc.DisplayTrades(Today.AddDays(-10), Today)

        ' 100 bought at 10 and sold at 12; 50 bought at 20 and valued at 25.
        Assert.Equal(4, Got.Rows.Count)
        Assert.Equal(2, Got.Entries)
        Assert.Equal(1, Got.Exits)
        Assert.Equal(200 + 250, Got.Net, 6)
    End Sub

    <Fact>
    Public Sub FormulaBuilderListsTheTermsOfBuilderTxt()
        ' The first Load writes Builder.txt; a CRLF one, as an older data folder may hold, reads the same.
        Dim Terms() As String = {"Open", "High", "Low", "Close", "Vol", "MAVOL", "MA1", "MA2", "MA3", "SMA1", "SMA2", "SMA3", "RSI", "MARSI", "MACDLine", "MACDSignal", ""}
        ' Builder.txt lives in the data folder. The first pass creates it through the form's Load,
        ' and the second pass reads the CRLF copy made from it.
        Dim BuilderFile As String = Path.Combine(DATAPATH, "Builder.txt")
        For Each CrLf As Boolean In {False, True}
            ' Only on the second pass: each LF becomes CRLF. This assumes the first pass wrote LF
            ' line ends.
            If CrLf Then File.WriteAllText(BuilderFile, File.ReadAllText(BuilderFile).Replace(vbLf, vbCrLf))
            Using fBuilder As New frmFormulaBuilder
                fBuilder.Show()
                ' The term list ends with an empty entry. The second list holds twice as many
                ' items, and "Previous Close" is among them.
                Assert.Equal(Terms, fBuilder.cmbTerm1.Items.Cast(Of String).ToArray)
                Assert.Equal(Terms.Length * 2, fBuilder.cmbTerm2.Items.Count)
                ' These are the defaults shown before anything is picked.
                Assert.Equal("MA2", fBuilder.cmbTerm2.Text)
                Assert.Equal("greater than or equal to", fBuilder.cmbComparison1.Text)
                fBuilder.cmbTerm1.SelectedItem = "Close"
                fBuilder.cmbComparison1.SelectedItem = "greater than"
                fBuilder.cmbTerm2.SelectedItem = "Previous Close"
                fBuilder.cmdAdd.PerformClick()
                fBuilder.cmdOK.PerformClick()
                Assert.Equal("Close greater than Previous Close", fBuilder.EnteredFormula)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PositionSizerUseCloseBuysAtTheLastClose()
        ' Closes of 9 and then 10. The target buy of 8 is set first so the button visibly replaces
        ' it.
        WritePrices(New clsEODDB, "PSZ", 9, 10)
        cCo.CompanyByCode("PSZ").TargetBuy = 8
        Using Sizer As New frmPositionSizer
            Sizer.SetTicker("PSZ")
            Sizer.Show()
            Sizer.cmdUseClose.PerformClick()
            ' The text box is parsed with Val, so a value formatted as "10" or "10.00" both pass.
            Assert.Equal(10.0, Val(Sizer.txtTargetBuyValue.Text))
        End Using
    End Sub

    <Fact>
    Public Sub EditingATransactionKeepsItsTime()
        WritePrices(New clsEODDB, "TRX", 10)
        ' The time is 9:30, or 15:30 when the clock is in the 9 o'clock hour. So the stored time
        ' never falls in the current hour, and a save that took its time from Now could not match
        ' it.
        Dim At As Date = Today.AddHours(If(Now.Hour = 9, 15, 9)).AddMinutes(30)
        Dim Co As clsCompany = cCo.CompanyByCode("TRX")
        Dim Tran As New clsTran With {.TranType = eTranTypes.eBuy, .TranDate = At, .Qty = 100, .Ea = 10}
        Co.AddTrans(Tran, False)
        ' The steps of EditTransaction, with the form shown and saved unchanged.
        Using Edit As New frmStockTran
            Edit.DataToForm(Co, Tran)
            Edit.Show()
            ' FormToData saves the form into the transaction with this ID, with nothing changed on
            ' the form.
            Edit.FormToData(Co, Tran.ID)
        End Using
        Assert.Equal(At, Co.TranByID(Tran.ID).TranDate)
    End Sub

    <Fact>
    Public Sub ScanFormulaPickerCancelKeepsTheSavedFormula()
        SaveFormula("Rising", "Close above yesterday", "close > close[1]", 0, False)
        cSettings.sSet("FormulaName0", "Rising")
        cSettings.sSet("FormulaDesc0", "Close above yesterday")
        cSettings.sSet("FormulaText0", "close > close[1]")
        Using Picker As New frmFormulaPicker
            ' Exit is pressed as soon as the dialog shows, so the picker ends cancelled with the
            ' saved formula 0 settings still in place.
            AddHandler Picker.Shown, Sub() Picker.cmdExit.PerformClick()
            Picker.PickScanFormulae(1)
            Assert.True(Picker.Cancelled)
        End Using
        Assert.Equal("Rising", cSettings.sGet("FormulaName0", ""))
        Assert.Equal("close > close[1]", cSettings.sGet("FormulaText0", ""))
    End Sub

    <Fact>
    Public Sub DiagnosticScansAgainAfterAStop()
        Using Diag As New frmDiagnose
            Diag.Show()
            ' The form's private Report field is read by reflection, so a Shown handler can record
            ' the report and hide it, which ends any modal display.
            Dim Report As Form = CType(GetType(frmDiagnose).GetField("Report", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Diag), Form)
            Dim Reported As Boolean
            AddHandler Report.Shown, Sub()
                                         Reported = True
                                         Report.Hide()
                                     End Sub
            ' Stop pressed during an earlier scan, then Scan clicked again.
            Diag.cmdStop.Visible = True
            Diag.cmdStop.PerformClick()
            Diag.optDataFolder.Checked = True
            Diag.cmdNext.PerformClick()
            Assert.True(Reported)
        End Using
    End Sub

    <Fact>
    Public Sub SectorListFilesEachCompanyUnderItsSector()
        For Each T As String In {"AAA", "BBB", "CCC"}
            cCo.AddNewCompany(T, T & " Ltd")
        Next
        cCo.CompanyByCode("AAA").Sector = "Banks"
        cCo.CompanyByCode("BBB").Sector = "Banks"
        cCo.CompanyByCode("CCC").Sector = "Mining"
        ' The sector Banks is also a company, itself in the sector Finance, so its node sits
        ' under Finance and is the first child there.
        cCo.AddNewCompany("BANKS", "Banks Index")
        cCo.CompanyByCode("BANKS").Sector = "Finance"
        cCo.AddNewCompany("AA", "AA Ltd")
        cCo.CompanyByCode("AA").Sector = "Finance"
        Using Sectors As New frmSectors
            Sectors.Show()
            Sectors.cmdFill.PerformClick()
            ' Node names are "K" followed by the upper-case code, for both sectors and companies.
            ' That is why the company BANKS and the sector Banks share the node KBANKS.
            Assert.Equal("KBANKS", Sectors.TreeView1.Nodes.Find("KAAA", True)(0).Parent.Name)
            Assert.Equal("KBANKS", Sectors.TreeView1.Nodes.Find("KBBB", True)(0).Parent.Name)
            Assert.Equal("KMINING", Sectors.TreeView1.Nodes.Find("KCCC", True)(0).Parent.Name)
            ' Single fails if more than one node is named KBANKS. The sector and the company must
            ' therefore be one node, filed under Finance.
            Assert.Equal("KFINANCE", Sectors.TreeView1.Nodes.Find("KBANKS", True).Single.Parent.Name)
        End Using
    End Sub

    <Fact>
    Public Sub ScannerSavesItsSettingsWhenALimitBoxIsEmpty()
        cSettings.sSet("BIGCAPLIMIT", 1500000)
        cSettings.sSet("SimplifiedRatings", False)
        Using fScan As New frmScanner
            fScan.Show()
            ' The big-cap box is emptied and medium-cap is given a value. The asserts below show
            ' that an empty box keeps the stored 1500000 instead of stopping the save.
            fScan.txtBigLimit.Text = ""
            fScan.txtMedLimit.Text = "700000"
            fScan.chkSimplifiedRatings.Checked = True
            ' SaveSettings is private and is invoked by reflection, just as closing the form would
            ' run it.
            GetType(frmScanner).GetMethod("SaveSettings", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fScan, Nothing)
        End Using
        ' The Long defaults make sGet return Long values, so the comparisons are of the same type.
        Assert.Equal(1500000L, cSettings.sGet("BIGCAPLIMIT", 0L))
        Assert.Equal(700000L, cSettings.sGet("MidCapLimit", 0L))
        Assert.True(cSettings.sGet("SimplifiedRatings", False))
    End Sub

    <Fact>
    Public Sub FormulaPickerOpensWithItsListsFilledByTypeWhenThatIsSaved()
        SaveFormula("Rising", "Close above yesterday", "close > close[1]", 0, False)
        SaveFormula("Busy", "Some volume", "volume > 0", 1, False)
        ' The by-type choice is saved before the picker opens, so its check box and lists must
        ' come up already filtered.
        cSettings.sSet("FormulaPickerByType", True)
        Using Picker As New frmFormulaPicker
            AddHandler Picker.Shown, Sub() Picker.cmdExit.PerformClick()
            Picker.Pick1and2()
            Assert.True(Picker.chkByType.Checked)
            ' Each box lists only the formulas of its own type: type 0 in box 0 and type 1 in box
            ' 1.
            Assert.Equal({"Rising"}, Picker._cmbPicker_0.Items.Cast(Of String)())
            Assert.Equal({"Busy"}, Picker._cmbPicker_1.Items.Cast(Of String)())
        End Using
    End Sub

End Class
