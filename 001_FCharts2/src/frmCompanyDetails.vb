' Lets the user view and edit one company's details, chosen by stock code. ShowCompany trims the
' code, confirms the ticker exists, loads the record into the controls and recalculates derived
' fields before showing the form. Both save buttons call SaveDetails and then raise ApplyChanges,
' and save-and-exit finally closes through ExitForm. The other buttons clear the index check
' boxes, open an announcements page, step between holdings, rebuild custom indexes or store the
' stoploss formula as the default. Most handlers catch exceptions and log them through cLog
' instead of passing them on.
Imports LibLorbeto.VBUpgrade
Imports LibLorbeto.ASXExtras
Imports LibLorbeto.Globals
Imports LibLorbetoControls
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin
Partial Friend Class frmCompanyDetails
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents cmdEditWatchlists As System.Windows.Forms.Button
    Public WithEvents ListNews As System.Windows.Forms.ListView
    Public WithEvents cmdPrevTicker As System.Windows.Forms.Button
    Public WithEvents cmdNextTicker As System.Windows.Forms.Button
#End Region

	Dim WithEvents NewImp As clsImportPrices
	Private WithEvents RIND As clsCustomIndexRebuild
	
	' Flag to turn off certain events
	
	Private cTranImpExp As New clsTranImportExport
	
	Private cHeldTickers As New clsTickers
	Private cAllTickers As New clsTickers
	
	Public Sub New()
		MyBase.New()
		' Set before InitializeComponent, so the designer's control setup runs while the flag that
		' turns off certain events is set.
		SuppressChange = True
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
		chkIndex = {_chkIndex_0, _chkIndex_1, _chkIndex_2, _chkIndex_3, _chkIndex_4, _chkIndex_5, _chkIndex_6, _chkIndex_7, _chkIndex_8, _chkIndex_9}
	End Sub
	
	Private Sub cmdCancel_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCancel.Click
		ExitForm()
	End Sub
	
	Private Sub cmdClearAllIndex_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdClearAllIndex.Click
		
        Try
			
			Dim i As Integer
			
			' Runs 0 to 9 to match the ten check boxes gathered into chkIndex in the constructor.
			For i = 0 To 9
				chkIndex(i).Checked = False
			Next 
			
		Catch ex As Exception
			
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
			
		End Try
		
	End Sub
	
	Private Sub cmdCompanyAnnounce_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCompanyAnnounce.Click
		
        Try
			
			Dim CompanyAnnounceView As String
            CompanyAnnounceView = cSettings.sGet("AnnounceURL", "")
			' An empty setting means no template has been entered, so the user is told how to make
			' one instead of a page being opened.
			If CompanyAnnounceView = "" Then
				MsgBox("Please put a suitable URL in the company announcements box on the settings screen (The easiest way is to visit your favourite announcements site and copy the URL, replacing the stock code with @@@)")
			Else
                ' Replace substitutes every @@@ in the template, so a template with @@@ and
                ' CurrentCode "ABC" opens the page with ABC in that position.
                cWWW.WebSiteVisit(Replace(CompanyAnnounceView, "@@@", CurrentCode))
			End If
			
		Catch ex As Exception
			
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
			
		End Try
		
	End Sub
	
	Private Sub cmdIndexHelp_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdIndexHelp.Click
		cHelp.ShowHelp("IndexUsing")
	End Sub
	
	Private Sub cmdNext_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdNextHolding.Click
		Me.FindHolding(True)
	End Sub
	
	Private Sub cmdPrev_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdPrevHolding.Click
		Me.FindHolding(False)
	End Sub
	
	Private Sub cmdPrintPS_Click(eventSender As System.Object, eventArgs As System.EventArgs)
		cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
	End Sub
	
	Private Sub cmdRebuildIndexes_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdRebuildIndexes.Click
		
		' A new rebuild object is created on every click, but the rebuild runs only when
		' FCVar.Registered is true.
		Me.RIND = New clsCustomIndexRebuild
		If FCVar.Registered Then
			RIND.RebuildCustomIndexes()
		End If
		
	End Sub
	
	Private Sub cmdSave_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSave.Click
		
        Try
			
			SaveDetails()
			' The event is raised only after SaveDetails returns, so listeners see the saved
			' values; if saving throws, the event is skipped.
			RaiseEvent ApplyChanges()
			Me.BringToFront()
			
		Catch ex As Exception
			
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)

        End Try
		
	End Sub
	
	Private Sub cmdSaveandExit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSaveandExit.Click
		
        Try
			
			SaveDetails()
			RaiseEvent ApplyChanges()
			' If SaveDetails or an ApplyChanges handler throws, the form stays open and the error
			' is logged.
			ExitForm()
			
		Catch ex As Exception
			
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
			
		End Try
		
	End Sub
	
	Public Sub ShowCompany(ByVal StockCode As String)
		
        Try
			
            ' Trimming lets a padded code such as " ABC " match the stored ticker.
            CurrentCode = Trim(StockCode)
			' An unknown code leaves the form unchanged and does not show it.
			If FCVar.cCo.TickerExists(CurrentCode) Then
				CompanyRecordToForm()
				RecalcFields()
				Me.Show()
				cDelay.DoEvents()
			End If
			
		Catch ex As Exception
			
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
			
		End Try
		
	End Sub
	
	Private Sub cmdSaveAsDefaultStoploss_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSaveAsDefaultStoploss.Click
		
        Try
			
			cSettings.sSet("STOPLOSSFORMULA", txtStoplossformula.Text)
			' The formula is both persisted under STOPLOSSFORMULA and kept in
			' ChangedDefaultStoplossFormula.
			ChangedDefaultStoplossFormula = txtStoplossformula.Text
			
		Catch ex As Exception
			
			cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
			
		End Try
		
	End Sub
	
End Class
