Option Strict Off
Option Explicit On
Public Module modInitUserControl
	' Initialise User Control
	Public Sub InitUserControl()
		
		' Any error creating cRegFC jumps to the handler, so Registered stays True only when
		' construction succeeded.
		On Error GoTo InitUserControl_Error
		
		'UPGRADE_WARNING: New has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="92AFF7EB-18FC-476E-9F95-D97081AE68D7"'
		'UPGRADE_NOTE: Object cRegFC may not be destroyed until it is set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		cRegFC = New clsDetails
		
		Registered = True
		
		On Error GoTo 0
		Exit Sub
		
InitUserControl_Error: 
		
		Registered = False
		
	End Sub
End Module
