Option Strict Off
Option Explicit On
Module modIntradayVar
	
	'Ready to receive intraday connection details from compiler
	
    Public QT_HOST_FILE As String = ""
    Public QT_TEMP_FILE As String = ""
    Public QT_BACKUP_FILE As String = ""
End Module
