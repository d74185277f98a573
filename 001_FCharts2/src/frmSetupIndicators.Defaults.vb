' Fills and manages the indicator-period text boxes on the setup form, split between settings read
' from cSettings and built-in values. Each box's Tag holds a baseline copy of its text. CopyToTags
' captures that baseline, HighlightChanged (run on every Timer1 tick) marks boxes whose text no
' longer matches it, and CopyTagsToText puts the baseline back. The twelve MMA boxes are built in
' code by SetupMMABoxes, and later code that walks txtMMA relies on that array being filled first.
' Most indicator fields are only touched when FCVar.Registered is true.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Partial Public Class frmSetupIndicators
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Parameterless handler signatures for the form's events; CloseForm and ApplyChanges are
	''' raised further down.
	''' </summary>
	Public Delegate Sub CloseFormEventHandler()
	Public Delegate Sub ApplyChangesEventHandler()
	Public Delegate Sub ShowRegoFormEventHandler()
	
	
	
	''' <summary>
	''' Loads every box from saved settings. Each second argument to sGet is the value used in place
	''' of a saved one, and it mostly matches what ResetToDefaults writes.
	''' </summary>
	Public Sub UpdateWithCurrent()
		' Any failing line is reported through cShowError, and Resume Next then carries on with
		' the following box, so one bad setting does not stop the rest from loading.
		On Error GoTo e_Renamed
		txtma1.Text = CStr(cSettings.sGet("EMA1Period", 8))
		txtma2.Text = CStr(cSettings.sGet("EMA2Period", 13))
		txtma3.Text = CStr(cSettings.sGet("EMA3Period", 21))
		
		txtSMA1.Text = CStr(cSettings.sGet("SMA1Period", 9))
		txtSMA2.Text = CStr(cSettings.sGet("SMA2Period", 14))
		txtSMA3.Text = CStr(cSettings.sGet("SMA3Period", 26))
		
		txtMACD1.Text = CStr(cSettings.sGet("MACD1Period", 13))
		txtMACD2.Text = CStr(cSettings.sGet("MACD2Period", 21))
		txtMACDSignal.Text = CStr(cSettings.sGet("MACDSignalPeriod", 8))
		txtMacdExagg.Text = CStr(cSettings.sGet("MACDHistExagg", 1))
		
		txtVolMa.Text = CStr(cSettings.sGet("MAVolPeriod", 21))
		' The first momentum period and the RSI period come from modPeriods rather than from a
		' settings key.
		txtMom1.Text = CStr(modPeriods.MOM1Period)
		
		txtRSIHigh.Text = CStr(cSettings.sGet("RSIHigh", 70))
		txtRSILow.Text = CStr(cSettings.sGet("RSILow", 30))
		txtRSITrigger.Text = CStr(cSettings.sGet("RSITrigger", 35))
		txtRSIPeriod.Text = CStr(modPeriods.RSIPeriod)
		
		txtMARSI.Text = CStr(cSettings.sGet("MARSIPeriod", 14))
		
		' Unregistered users only get the base EMA, SMA, MACD, volume, momentum and RSI fields
		' filled; every box below stays as the designer left it.
		If FCVar.Registered Then
			txtWMA1.Text = CStr(cSettings.sGet("WMA1Period", 7))
			txtWMA2.Text = CStr(cSettings.sGet("WMA2Period", 16))
			txtWMA3.Text = CStr(cSettings.sGet("WMA3Period", 29))
			
			txtCMFOPeriod1.Text = CStr(cSettings.sGet("CMFOPeriod", 15))
			txtCMFOPeriod2.Text = CStr(cSettings.sGet("CMFO2Period", 21))
			
			txtCHOADPeriod1.Text = CStr(cSettings.sGet("CHOAD1Period", 3))
			txtCHOADPeriod2.Text = CStr(cSettings.sGet("CHOAD2Period", 10))
			
			txtPBandPeriods1.Text = CStr(cSettings.sGet("TradingBands1Period", 14))
			txtPBandPeriods2.Text = CStr(cSettings.sGet("TradingBands2Period", 24))
			txtPBandPeriods3.Text = CStr(cSettings.sGet("TradingBands3Period", 34))
			
			
			txtRSIVOLPeriod.Text = CStr(cSettings.sGet("RSIVOLPeriod", 9))
			txtMARSIVOL.Text = CStr(cSettings.sGet("MARSIVolPeriod", 14))
			
			txtCCIPeriod1.Text = CStr(cSettings.sGet("CCIPeriod", 14))
            txtCCIPeriod2.Text = CStr(cSettings.sGet("CCI2Period", 20))
            txtCCISMAPeriod1.Text = CStr(cSettings.sGet("CCISMA1Period", 9))
            txtCCISMAPeriod2.Text = CStr(cSettings.sGet("CCISMA2Period", 9))
            txtMom2.Text = CStr(cSettings.sGet("Mom2Period", 15))
			txtMom3.Text = CStr(cSettings.sGet("Mom3Period", 21))
			
			txtPCRPeriod.Text = CStr(cSettings.sGet("PCRPeriod", 10))
			
			txtADxPeriod.Text = CStr(cSettings.sGet("ADxPeriod", 14))
			txtDIPeriod.Text = CStr(cSettings.sGet("DIPeriod", 14))
			
			txtStochasticPeriod.Text = CStr(cSettings.sGet("STOPeriod", 20))
			txtStoSmoothing.Text = CStr(cSettings.sGet("STOSmoothing", 3))
			txtStoSlowSmoothing.Text = CStr(cSettings.sGet("STOSlowSmoothing", 3))
			
			txtBollPeriod.Text = CStr(cSettings.sGet("BollPeriod", 20))
			txtLSQRPeriod.Text = CStr(cSettings.sGet("LSQRPeriod", 15))
			txtBollStdDev.Text = CStr(cSettings.sGet("BollStdDev", 2))
			
			txtPCUp1.Text = CStr(cSettings.sGet("PCBand1Up", 5))
			txtPCDown1.Text = CStr(cSettings.sGet("PCBand1Down", 5))
			txtPCUp2.Text = CStr(cSettings.sGet("PCBand2Up", 3))
			txtPCDown2.Text = CStr(cSettings.sGet("PCBand2Down", 3))
			txtPCUp3.Text = CStr(cSettings.sGet("PCBand3Up", 1))
			txtPCDown3.Text = CStr(cSettings.sGet("PCBand3Down", 1))
			
			txtATRPeriod.Text = CStr(cSettings.sGet("ATRPeriod", 14))
			txtCBLPeriods.Text = CStr(cSettings.sGet("CBLPeriods", 20))
			txtMAOBVPeriod.Text = CStr(cSettings.sGet("OBVMAPeriod", 15))
			txtOBVSignalPeriod.Text = CStr(cSettings.sGet("OBVTriggerPeriod", 5))
			txtGannSwingBars.Text = CStr(cSettings.sGet("GannSwingBars", 1))
			
			txtFima1Period.Text = CStr(cSettings.sGet("Fima1Period", 2))
			txtFima2Period.Text = CStr(cSettings.sGet("Fima2Period", 13))
			txtParallelHigh.Text = CStr(cSettings.sGet("ParallelHighPercent", 3))
			txtParallelLow.Text = CStr(cSettings.sGet("ParallelLowPercent", 3))
			
			txtCVolPeriod.Text = CStr(cSettings.sGet("CVolPeriod", 4))
			txtRVOLPeriod.Text = CStr(cSettings.sGet("RVolPeriod", 14))
            txtElderRay.Text = CStr(cSettings.sGet("ElderRayPeriod", 21))

            ' SAR step and maximum are fractions, so they go through cMath.fCur rather than being
            ' shown as raw CStr output.
            txtSARStep.Text = cMath.fCur(CStr(cSettings.sGet("SARStep", 0.02)))
            txtSARMax.Text = cMath.fCur(CStr(cSettings.sGet("SARMax", 0.2)))
        End If
        Exit Sub
e_Renamed: 
        cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        
        Resume Next
    End Sub
	
	
	
    ''' <summary>
    ''' Writes the built-in values into the boxes without touching the Tags, so HighlightChanged
    ''' then shows every reset box that differs from the loaded baseline in bold red.
    ''' </summary>
    Private Sub ResetToDefaults()
        ' Errors are only logged and execution resumes at the next line, so the remaining boxes
        ' are still reset.
        On Error GoTo e_Renamed
        txtma1.Text = CStr(8)
		txtma2.Text = CStr(13)
		txtma3.Text = CStr(21)
		
		txtMacdExagg.Text = CStr(1)
		
		txtSMA1.Text = CStr(9)
		txtSMA2.Text = CStr(14)
		txtSMA3.Text = CStr(26)
		
		txtMACD1.Text = CStr(13)
		txtMACD2.Text = CStr(21)
		txtMACDSignal.Text = CStr(8)
		
		txtVolMa.Text = CStr(21)
		txtMom1.Text = CStr(10)
		
		txtRSIHigh.Text = CStr(70)
		txtRSILow.Text = CStr(30)
		txtRSITrigger.Text = CStr(35)
		txtRSIPeriod.Text = CStr(9)
		txtMARSI.Text = CStr(14)
		
		' Also switches the RSI source option back to the calculated RSI.
		optCalcedRSI.Checked = True
		
		If FCVar.Registered Then
			txtWMA1.Text = CStr(7)
			txtWMA2.Text = CStr(16)
			txtWMA3.Text = CStr(29)
			
			Dim I As Integer
			' Indexes 0 to 11 need all twelve MMA boxes, which SetupMMABoxes stores in txtMMA.
			For I = 0 To 11
				txtMMA(I).Text = FCVar.DefaultMMAPeriods(I)
			Next 
			
			txtCHOADPeriod1.Text = CStr(3)
			txtCHOADPeriod2.Text = CStr(10)
			
			txtCMFOPeriod1.Text = CStr(15)
			txtCMFOPeriod2.Text = CStr(21)
			
			txtPBandPeriods1.Text = CStr(14)
			txtPBandPeriods2.Text = CStr(24)
			txtPBandPeriods3.Text = CStr(34)
			
			
			txtRSIVOLPeriod.Text = CStr(9)
			txtMARSIVOL.Text = CStr(14)
			
			txtCCIPeriod1.Text = CStr(14)
            txtCCIPeriod2.Text = CStr(20)
            txtCCISMAPeriod1.Text = CStr(9)
            txtCCISMAPeriod2.Text = CStr(9)
            txtMom2.Text = CStr(15)
			txtMom3.Text = CStr(21)
			
			txtPCRPeriod.Text = CStr(10)
			
			txtADxPeriod.Text = CStr(14)
			txtDIPeriod.Text = CStr(14)
			
			txtStochasticPeriod.Text = CStr(20)
			txtStoSmoothing.Text = CStr(3)
			txtStoSlowSmoothing.Text = CStr(3)
			
			txtBollPeriod.Text = CStr(20)
			txtLSQRPeriod.Text = CStr(15)
			txtBollStdDev.Text = CStr(2)
			
			txtPCUp1.Text = CStr(5)
			txtPCDown1.Text = CStr(5)
			txtPCUp2.Text = CStr(3)
			txtPCDown2.Text = CStr(3)
			txtPCUp3.Text = CStr(1)
			txtPCDown3.Text = CStr(1)
			
			' Str always uses a period as the decimal separator and adds a leading space for
			' positive numbers, so fCur receives " .2" and " .02".
			txtSARMax.Text = cMath.fCur(Str(0.2))
			txtSARStep.Text = cMath.fCur(Str(0.02))
			
			txtATRPeriod.Text = CStr(14)
			txtCBLPeriods.Text = CStr(20)
			txtMAOBVPeriod.Text = CStr(15)
			txtOBVSignalPeriod.Text = CStr(5)
			txtGannSwingBars.Text = CStr(1)
			
			txtFima1Period.Text = CStr(2)
			txtFima2Period.Text = CStr(13)
			txtParallelHigh.Text = CStr(3)
			txtParallelLow.Text = CStr(3)
			
			txtCVolPeriod.Text = CStr(4)
			txtRVOLPeriod.Text = CStr(14)

            txtElderRay.Text = CStr(21)
        End If
		
        Exit Sub
e_Renamed: 
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub
	
	''' <summary>
	''' Restores the Tag baseline across every tab, then re-highlights at once instead of waiting
	''' for the timer.
	''' </summary>
	Private Sub ResetPeriods()
		CopyTagsToText(TabControl1)
		
		HighlightChanged(TabControl1)
	End Sub
	
	
	''' <summary>
	''' Returns True only when the user answers Yes; a No leaves the function's default False.
	''' </summary>
	Private Function ExitOK() As Boolean
		If MsgBox("You will lose any changes. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			ExitOK = True
		End If
	End Function
	
	
	''' <summary>
	''' Marks the dialog as cancelled before raising CloseForm, so whatever handles the event sees
	''' Cancel.
	''' </summary>
	Private Sub ExitNoSave()
		DialogResult = System.Windows.Forms.DialogResult.Cancel
		
		RaiseEvent CloseForm()
	End Sub
	
	
	
	''' <summary>
	''' Only the designer's MMA1 label and box exist; the other eleven pairs are cloned from them in
	''' size, alignment and parent, and are laid out in two columns of six.
	''' </summary>
	Private Sub SetupMMABoxes()
		Dim I As Integer, numRows As Integer
		Dim Col As Boolean
		Dim topPos As Integer
		Dim lblTxt As System.Windows.Forms.Label
		Dim txtTemp As System.Windows.Forms.TextBox
		
		If FCVar.Registered Then
			lblMMA(0) = lblMMA0
			txtMMA(0) = txtMMA0
			lblMMA(0).Text = "MMA1:"
			' Each MMA box reads key MMAPeriod1 to MMAPeriod12, with the matching
			' FCVar.DefaultMMAPeriods entry passed alongside.
			txtMMA(0).Text = cSettings.sGet("MMAPeriod1", FCVar.DefaultMMAPeriods(0))
			
			Col = False
			numRows = 1
			topPos = lblMMA(0).Top
			Dim txtTop As Integer
			txtTop = txtMMA(0).Top
			Dim lblLeft As Integer
			lblLeft = lblMMA(0).Left
			Dim txtLeft As Integer
			txtLeft = txtMMA(0).Left
			
			' numRows counts rows within the current column. I = 1 to 5 fill rows 1 to 5 under
			' MMA1. When the count reaches 6 it wraps to 0 and Col turns True, so I = 6 to 11
			' (MMA7 to MMA12) take rows 0 to 5 of the second column.
			For I = 1 To 11
				lblTxt = New System.Windows.Forms.Label
				With lblTxt
					.Anchor = System.Windows.Forms.AnchorStyles.None
					.Width = lblMMA(0).Width
					.Height = lblMMA(0).Height
					.Parent = lblMMA(0).Parent
					.TextAlign = lblMMA(0).TextAlign
					.Text = "MMA" & (I + 1) & ":"
				End With
				lblMMA(I) = lblTxt
				
				' Rows are spaced 1.1 label heights apart, e.g. a 20-pixel label gives 22 pixels
				' per row, rounded by CInt.
				lblTxt.Top = CInt(topPos + ((numRows) * (lblTxt.Height * 1.1)))
				If Col = False Then
					lblTxt.Left = lblLeft
				Else
					' The second column is shifted right by 1.2 times the label-plus-box width,
					' e.g. a 40-pixel label and a 30-pixel box move it 84 pixels.
					lblTxt.Left = CInt(lblLeft + (lblTxt.Width + txtMMA(0).Width) * 1.2)
				End If
				
				txtTemp = New System.Windows.Forms.TextBox
				With txtTemp
					.Anchor = System.Windows.Forms.AnchorStyles.None
					.TextAlign = txtMMA(0).TextAlign
					.Width = txtMMA(0).Width
					.Height = txtMMA(0).Height
					.Parent = txtMMA(0).Parent
					.Text = cSettings.sGet("MMAPeriod" & CStr(I + 1), FCVar.DefaultMMAPeriods(I))
				End With
				txtMMA(I) = txtTemp
				txtTemp.Top = CInt(txtTop + ((numRows) * (lblTxt.Height * 1.1)))
				If Col = False Then
                    txtTemp.Left = txtLeft
                Else
                    ' In the second column the box sits 10 pixels right of its own label, rather
                    ' than at the first box's left edge.
                    txtTemp.Left = lblTxt.Left + lblTxt.Width + 10
                End If
				
				numRows = numRows + 1
				If numRows = 6 Then
					numRows = 0
					
					Col = True
					
				End If
			Next 
		End If
	End Sub
	

    ''' <summary>
    ''' Recurses into any non-TextBox control that has children, so boxes nested in tab pages and
    ''' group boxes are all reached.
    ''' </summary>
    Private Sub HighlightChanged(ByRef ParentControl As Control)
        'Show the text boxes whose values differ from their tags in bold red
        Dim Thing As Control
        For Each Thing In ParentControl.Controls
            Dim Temp As System.Windows.Forms.TextBox
            If TypeOf Thing Is System.Windows.Forms.TextBox Then
                Temp = CType(Thing, System.Windows.Forms.TextBox)
                If Temp.Text <> Thing.Tag Then
                    ' Builds a new Font from the current one, because a font's style cannot be
                    ' changed in place.
                    Temp.Font = New System.Drawing.Font(Temp.Font, System.Drawing.FontStyle.Bold)
                    Temp.ForeColor = DarkRedInk
                Else
                    Temp.Font = New System.Drawing.Font(Temp.Font, System.Drawing.FontStyle.Regular)
                    Thing.ForeColor = System.Drawing.SystemColors.WindowText
                End If
            Else
                If Thing.Controls.Count > 0 Then
                    HighlightChanged(Thing)
                End If
            End If
        Next Thing
    End Sub
	
	''' <summary>
	''' Polling keeps the highlight in step with typing without wiring a TextChanged handler to
	''' every box.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		HighlightChanged(TabControl1)
	End Sub
	
	
	''' <summary>
	''' Must run after the boxes are loaded for the highlight and restore logic to have a baseline;
	''' later edits are then judged against these copies.
	''' </summary>
	Private Sub CopyToTags(ByRef ParentControl As Control)
		'Copy the display values to the tag, so we can judge te difference
		Dim Thing As Control
		For Each Thing In ParentControl.Controls
			If TypeOf Thing Is System.Windows.Forms.TextBox Then
				Thing.Tag = Thing.Text
			Else
				If Thing.Controls.Count > 0 Then
					CopyToTags(Thing)
				End If
			End If
		Next Thing
	End Sub
	
	''' <summary>
	''' Restores only TextBoxes. Containers are walked but their own Text is left alone.
	''' </summary>
	Private Sub CopyTagsToText(ByRef ParentControl As Control)
		'Copy the tag values back to the display
		Dim Thing As Control
		For Each Thing In ParentControl.Controls
			If TypeOf Thing Is System.Windows.Forms.TextBox Then
				Thing.Text = CStr(Thing.Tag)
			Else
				If Thing.Controls.Count > 0 Then
					CopyTagsToText(Thing)
				End If
			End If
		Next Thing
	End Sub
	

    ''' <summary>
    ''' Restores the baseline on the visible tab page only, leaving edits on other pages, then
    ''' raises ApplyChanges so the restored values are used.
    ''' </summary>
    Private Sub cmdDefaultsVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaultsVisible.Click
        Dim MyTab As TabPage = TabControl1.SelectedTab
        CopyTagsToText(MyTab)
        ' Reselects the same page it started on, so the user stays on the tab they were working
        ' in.
        TabControl1.SelectedTab = MyTab
        RaiseEvent ApplyChanges()
    End Sub
	
	Private Sub txtRSITrigger_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRSITrigger.TextChanged
		
	End Sub
End Class
