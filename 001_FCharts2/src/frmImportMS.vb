' Converts price files from a folder tree of binary index-and-data files into delimited text, then
' bulk-imports those text files into the program, moves them to an export folder, or both.
' cmdOK_Click drives each run: MakeFolderList collects the base folder and its immediate
' subfolders, MakeFileList reads each folder's EMASTER/XMASTER or MASTER index into parallel
' arrays of data file, ticker, time frame and field count, and CreateAsciiFile decodes each data
' file through fmsbin2ieee into one text file per ticker in FCVar.MSDATAPATH. The record
' structures and their module-level buffers are shared across calls and must be sized with
' Initialize before any FileGet. Working, set by DisableControls and cleared by EnableControls,
' stops ExitForm from saving and hiding the form mid-run.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports LibLorbetoWin.Globals
Imports System.IO
Partial Public Class frmImportMS

  ''** N.B. this doesn't work properly.
  ''    and even if it did, would anyone be foolish enough
  ''    to use it?
  Private DoNotAddNewCompanies As Boolean
  ''' <summary>
  ''' Copies of Err taken in the handlers of MakeFileList and CreateAsciiFile, so the number can
  ''' still be tested after SaveLog, which has its own error handler, has run.
  ''' </summary>
  Private ErrorNumber As Integer
  Private ErrorDesc As String

  ''' <summary>
  ''' True between DisableControls and EnableControls; while set, ExitForm returns at once, so
  ''' settings are not saved and the form is not hidden during an import.
  ''' </summary>
  Private Working As Boolean

  ''' <summary>
  ''' Set to True whenever cmdOK_Click reaches its end, including after errors it resumed past;
  ''' nothing shown here resets it.
  ''' </summary>
  Public MadeChanges As Boolean

  ''' <summary>
  ''' Inclusive bounds on ticker length, loaded from settings in frmImportMS_Load with defaults 40
  ''' and 1; MakeFileList skips index entries whose ticker falls outside them.
  ''' </summary>
  Private MaxCodeLen As Integer
  Private MinCodeLen As Integer

  ''' <summary>
  ''' Header of an EMASTER file; its arrays total 2 + 2 + 188 = 192 bytes, the same width as one
  ''' EMaster_DataType entry.
  ''' </summary>
  Private Structure EMaster_HeaderType
    <VBFixedArray(1)>
    Public Trec_Num() As Byte

    <VBFixedArray(1)>
    Public Hrec_Used() As Byte

    <VBFixedArray(187)>
    Public Copyright() As Byte

    ''' <summary>
    ''' ReDim gives each array the length VBFixedArray declares, which is the upper bound plus one;
    ''' FileGet into a structure reads as many bytes as its arrays hold, so every structure here
    ''' must be initialised before it is read.
    ''' </summary>
    Public Sub Initialize()
      ReDim Trec_Num(1)
      ReDim Hrec_Used(1)
      ReDim Copyright(187)
    End Sub
  End Structure

  Private EMaster_H As EMaster_HeaderType

  ''' <summary>
  ''' One 192-byte EMASTER entry. MakeFileList uses File_Number, Symbol (14 bytes, NUL-terminated),
  ''' Time_Frame and Number_Of_Fields; the Reserved arrays only keep the later fields at their
  ''' offsets, since FileGet fills fields in declaration order.
  ''' </summary>
  Private Structure EMaster_DataType
    <VBFixedArray(1)>
    Public ASC30() As Byte
    Public File_Number As Byte

    <VBFixedArray(2)>
    Public Reserved() As Byte
    Public Number_Of_Fields As Byte

    <VBFixedArray(1)>
    Public Reserved1() As Byte
    Public AutoRun_Flag As Byte
    Public Reserved2 As Byte

    <VBFixedArray(13)>
    Public Symbol() As Byte
    <VBFixedArray(6)>
    Public Reserved3() As Byte

    <VBFixedArray(15)>
    Public Issue_Name() As Byte
    <VBFixedArray(11)>
    Public Reserved4() As Byte
    Public Time_Frame As Byte
    <VBFixedArray(2)>
    Public Reserved5() As Byte

    <VBFixedArray(3)>
    Public First_Date() As Byte
    <VBFixedArray(3)>
    Public Reserved6() As Byte
    <VBFixedArray(3)>
    Public Last_Date() As Byte
    <VBFixedArray(115)>
    Public Reserved7() As Byte

    Public Sub Initialize()
      ReDim ASC30(1)
      ReDim Reserved(2)
      ReDim Reserved1(1)
      ReDim Symbol(13)
      ReDim Reserved3(6)
      ReDim Issue_Name(15)
      ReDim Reserved4(11)
      ReDim Reserved5(2)
      ReDim First_Date(3)
      ReDim Reserved6(3)
      ReDim Last_Date(3)
      ReDim Reserved7(115)
    End Sub
  End Structure

  Private Emaster_D As EMaster_DataType
  ''' <summary>
  ''' XMASTER header and entries are both kept as raw 150-byte blocks; MakeFileList picks the file
  ''' number, ticker and time frame out of ItemData by offset.
  ''' </summary>
  Private Structure XMaster_HeaderType
    <VBFixedArray(149)>
    Public ItemData() As Byte

    Public Sub Initialize()
      ReDim ItemData(149)
    End Sub
  End Structure

  Private XMaster_H As XMaster_HeaderType

  Private Structure XMaster_DataType
    <VBFixedArray(149)>
    Public ItemData() As Byte

    Public Sub Initialize()
      ReDim ItemData(149)
    End Sub
  End Structure

  Private Xmaster_D As XMaster_DataType
  ''' <summary>
  ''' Header of a MASTER file, 2 + 2 + 45 + 4 = 53 bytes, matching the 53-byte Master_DataType so
  ''' the reads that follow it land on entry boundaries.
  ''' </summary>
  Private Structure Master_HeaderType
    <VBFixedArray(1)>
    Public Trec_Num() As Byte

    <VBFixedArray(1)>
    Public Hrec_Used() As Byte

    <VBFixedArray(44)>
    Public Copyright() As Byte

    <VBFixedArray(3)>
    Public Unknown() As Byte

    Public Sub Initialize()
      ReDim Trec_Num(1)
      ReDim Hrec_Used(1)
      ReDim Copyright(44)
      ReDim Unknown(3)
    End Sub
  End Structure

  Private Master_H As Master_HeaderType

  ''' <summary>
  ''' One MASTER entry; unlike EMASTER, its Symbol is trimmed after reading before the length check.
  ''' </summary>
  Private Structure Master_DataType
    Public File_Number As Byte

    <VBFixedArray(1)>
    Public File_Type() As Byte
    Public RecLen As Byte
    Public Number_Of_Fields As Byte

    <VBFixedArray(1)>
    Public Reserved1() As Byte

    <VBFixedArray(15)>
    Public Security() As Byte
    Public Reserved2 As Byte
    Public Vflag As Byte

    <VBFixedArray(3)>
    Public First_Date() As Byte

    <VBFixedArray(3)>
    Public Last_Date() As Byte
    Public Time_Frame As Byte

    <VBFixedArray(1)>
    Public Time_Base() As Byte

    <VBFixedArray(13)>
    Public Symbol() As Byte
    Public Reserved3 As Byte
    Public AutoRun_Flag As Byte
    Public Reserved4 As Byte

    Public Sub Initialize()
      ReDim File_Type(1)
      ReDim Reserved1(1)
      ReDim Security(15)
      ReDim First_Date(3)
      ReDim Last_Date(3)
      ReDim Time_Base(1)
      ReDim Symbol(13)
    End Sub
  End Structure

  Private Master_D As Master_DataType
  ''' <summary>
  ''' Daily5Type through MWDType are the price record layouts, each field four bytes that
  ''' CreateAsciiFile passes to fmsbin2ieee. CreateAsciiFile picks one by time frame and field count
  ''' and uses its Len as the random-access record length, here 5 × 4 = 20 bytes.
  ''' </summary>
  Private Structure Daily5Type
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private Daily5 As Daily5Type
  ''' <summary>
  ''' Six-field daily layout, 24 bytes: date, open, high, low, close and volume.
  ''' </summary>
  Private Structure Daily6Type
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public OpenP() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim OpenP(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private Daily6 As Daily6Type
  ''' <summary>
  ''' Seven-field daily layout, 28 bytes, with open interest placed between close and volume.
  ''' </summary>
  Private Structure Daily7Type
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public OpenP() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public OI() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim OpenP(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim OI(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private Daily7 As Daily7Type
  ''' <summary>
  ''' Intraday layouts put a Time field after the date; they are 24, 28 and 32 bytes for six, seven
  ''' and eight fields.
  ''' </summary>
  Private Structure Intraday6Type
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public Time() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim Time(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private Intraday6 As Intraday6Type
  Private Structure Intraday7Type
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public Time() As Byte

    <VBFixedArray(3)>
    Public OpenP() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim Time(3)
      ReDim OpenP(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private Intraday7 As Intraday7Type
  Private Structure Intraday8Type
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public Time() As Byte

    <VBFixedArray(3)>
    Public OpenP() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public OI() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim Time(3)
      ReDim OpenP(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim OI(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private Intraday8 As Intraday8Type
  ''' <summary>
  ''' Layout for .MWD files listed from XMASTER (NumFields -1); the same order and 28-byte size as
  ''' Daily7Type, and always exported with open interest.
  ''' </summary>
  Private Structure MWDType
    <VBFixedArray(3)>
    Public date_Renamed() As Byte

    <VBFixedArray(3)>
    Public OpenP() As Byte

    <VBFixedArray(3)>
    Public High() As Byte

    <VBFixedArray(3)>
    Public Low() As Byte

    <VBFixedArray(3)>
    Public CloseP() As Byte

    <VBFixedArray(3)>
    Public OI() As Byte

    <VBFixedArray(3)>
    Public Volume() As Byte

    Public Sub Initialize()
      ReDim date_Renamed(3)
      ReDim OpenP(3)
      ReDim High(3)
      ReDim Low(3)
      ReDim CloseP(3)
      ReDim OI(3)
      ReDim Volume(3)
    End Sub
  End Structure

  Private tMWD As MWDType
  ''' <summary>
  ''' Created at the start of each cmdOK_Click run and released at its end; its Progress event
  ''' drives the progress display during the bulk import.
  ''' </summary>
  Private WithEvents NewImp As clsImportPrices
  Private WithEvents cProgress As New LibLorbetoWin.clsProgress
  <System.Runtime.InteropServices.DllImport("kernel32", EntryPoint:="RtlMoveMemory", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> Private Shared Sub RtlMoveMemory(ByVal Destination As Integer, ByVal Source As Integer, ByVal Length As Integer)
  End Sub

  ''' <summary>
  ''' The path box changes only to a folder GetMainMSPath accepted, or stays as it was.
  ''' </summary>
  Private Sub cmdBrowseForMSDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseForMSDir.Click
    txtMSPath.Text = GetMainMSPath(txtMSPath.Text)

  End Sub

  Private Sub cmdBrowseOutputPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseOutputPath.Click
    txtOutputPath.Text = modGlobals.cFileSel.GetPath(txtOutputPath.Text, False)
  End Sub
  ''' <summary>
  ''' Saves settings and hides the form, unless an import is running.
  ''' </summary>
  Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
    ExitForm()
  End Sub
  Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
    cHelp.ShowHelp("Importing")
  End Sub
  ''' <summary>
  ''' Runs a whole import. Temporary *.txt files in FCVar.MSDATAPATH are erased before extraction so
  ''' the bulk import and the export see only this run's files, and erased again at the end once
  ''' they have been imported or moved.
  ''' </summary>
  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    Dim s As String
    Dim Answer As Integer
    Dim n As Integer
    Dim NumFiles As Integer
    Dim i As Integer
    Dim j As Integer
    Dim MSFolderName() As String
    Dim MSFileNum() As String
    Dim TickerCode() As String
    Dim TimeFrame() As String
    Dim FirstDate As String
    Dim LastDate As String
    Dim NumFields() As Integer
    On Error GoTo ErrHandler

    Answer = MsgBox("Click OK to proceed with the import, or Cancel to exit", MsgBoxStyle.OkCancel)
    If Answer = MsgBoxResult.Cancel Then
      Exit Sub
    End If


    ' At least one destination is needed; with neither, the extracted files would just be deleted
    ' at the end.
    If chkExportAscii.Checked = False And chkImportIntoFC.Checked = False Then
      MsgBox("Please choose at least one of 'Export to Ascii' or 'Import into FC'")
      Exit Sub
    End If

    ' True starts a fresh log file for this run.
    SaveLog("Begin Import", True)

    If Trim(txtMSPath.Text) = "" Then
      s = "Error!  MS Data path not specified."
      MsgBox(s)
      SaveLog(s, False)
      Exit Sub
    End If
    ' A blank output path does not abort; it turns the export off so only the import runs.
    If Trim(txtOutputPath.Text) = "" Then
      s = "No output file specified"
      SaveLog(s, False)
      chkExportAscii.Checked = False
    End If

    DisableControls()

    If chkImportIntoFC.Checked = True Then
      s = "Importing into FCharts"
      SaveLog(s, False)
      txtMSPath.Text = cFile.RemoveSlashFromEnd(txtMSPath.Text)
    End If

    If chkExportAscii.Checked = True Then
      s = "Saving ascii files"
      SaveLog(s, False)
      txtOutputPath.Text = cFile.RemoveSlashFromEnd(txtOutputPath.Text)

    End If

    ' The progress picture replaces the two option frames while running; DoEvents lets the form
    ' repaint before the long work starts.
    NewImp = New clsImportPrices
    fraMS.Visible = False
    FraOut.Visible = False
    pic1.Visible = True
    cDelay.DoEvents()

    s = "Deleting temporary files"
    SaveLog(s, False)
    cDelay.DoEvents()
    cFile.EraseFile(Path.Combine(FCVar.MSDATAPATH, "*.txt"))
    cDelay.DoEvents()


    ' The folder list is 1-based with room for 5000 entries; index 1 is the base folder itself and
    ' MakeFolderList appends its immediate subfolders after it.
    ReDim MSFolderName(5000)
    s = "Making folder list"
    SaveLog(s, False)
    cDelay.DoEvents()
    NumFiles = 0

    NumFiles = NumFiles + 1
    MSFolderName(NumFiles) = txtMSPath.Text
    MakeFolderList(MSFolderName, NumFiles, txtMSPath.Text)

    ' Dates are compared as yyyyMMdd strings, so the defaults are 8-digit strings lying before and
    ' after any date in that form, which disables the cutoff. With the cutoff on, a blank label
    ' falls back to the same kind of bound.
    If chkDateCutoff.Checked = False Then
      s = "Date cutoff not set."
      SaveLog(s, False)
      FirstDate = "10000101"
      LastDate = "30000101"
    Else
      If lblCutoffDate0.Text = "" Then
        FirstDate = "10000101"
      Else
        FirstDate = Format(DateValue(lblCutoffDate0.Text), "yyyyMMdd")
      End If
      s = "First date: " & FirstDate
      SaveLog(s, False)
      If lblCutoffDate1.Text = "" Then
        LastDate = "40000101"
      Else
        LastDate = Format(DateValue(lblCutoffDate1.Text), "yyyyMMdd")
      End If
      s = "Last date: " & LastDate
      SaveLog(s, False)
    End If


    ' MakeFileList reallocates the arrays itself, so these ReDims only hand the ByRef parameters a
    ' starting array; n comes back as the number of entries filled.
    For i = 1 To NumFiles
      s = "Scanning folder " & CStr(i) & ", " & MSFolderName(i)
      SaveLog(s, False)
      cProgress.ShowProgressString(pic1, i, NumFiles, "Extracting " & MSFolderName(i))
      ReDim MSFileNum(1)
      ReDim TickerCode(1)
      ReDim TimeFrame(1)
      ReDim NumFields(1)
      MakeFileList(MSFolderName(i), MSFileNum, TickerCode, TimeFrame, NumFields, n)
      For j = 1 To n
        s = "Begin file " & CStr(j) & ", " & MSFileNum(j)
        SaveLog(s, False)
        CreateAsciiFile(MSFileNum(j), TickerCode(j), NumFields(j), TimeFrame(j), FirstDate, LastDate)
        s = "Finished file " & CStr(j) & ", " & MSFileNum(j)
        SaveLog(s, False)
      Next
    Next i

    ' Every ticker file produced above sits in FCVar.MSDATAPATH, which is where the bulk import
    ' reads from.
    If chkImportIntoFC.Checked = True Then
      s = "Bulk importing from " & FCVar.MSDATAPATH
      SaveLog(s, False)

      NewImp.BulkImportFromPath(FCVar.MSDATAPATH, False)
      s = "Bulk import complete"
      SaveLog(s, False)
    End If

    ' Each extracted file is moved into the output folder, erasing any old file of the same name
    ' first because Rename fails when the target exists. MkDir raises error 75 if the folder
    ' already exists, which the handler resumes past.
    If chkExportAscii.Checked = True Then

      s = "Saving ascii files"
      SaveLog(s, False)
      MkDir(txtOutputPath.Text)
      cDelay.DoEvents()
      ' Dir with a pattern starts the listing and Dir() with no arguments returns the next match,
      ' ending with an empty string.
      s = Dir(Path.Combine(FCVar.MSDATAPATH, "*.txt"))

      Do Until s = ""
        cFile.EraseFile(Path.Combine(txtOutputPath.Text, s))
        Rename(Path.Combine(FCVar.MSDATAPATH, s), Path.Combine(txtOutputPath.Text, s))
        s = Dir()
      Loop
    End If
    s = "Deleting temporary files"
    SaveLog(s, False)
    cDelay.DoEvents()
    cFile.EraseFile(Path.Combine(FCVar.MSDATAPATH, "*.txt"))
    cDelay.DoEvents()

    cDelay.DoEvents()
    fraMS.Visible = True
    FraOut.Visible = True
    pic1.Visible = False
    NewImp = Nothing
    EnableControls()

    If chkLog.Checked Then
      MsgBox("Log saved to " & Path.Combine(FCVar.DATAPATH, "MSImportLog.txt"))
    End If

    MadeChanges = True
    Exit Sub
' Errors 53 (file not found) and 75 (path/file access) arise here from erasing absent files or
' creating an existing folder, so they resume silently; any other error is logged and also
' resumed, so one failure does not stop the run.
ErrHandler:
    If Err.Number = 75 Or Err.Number = 53 Then Resume Next
    s = Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & ":" & Reflection.MethodBase.GetCurrentMethod().Name & "(" & CStr(Err.Number) & ") " & Err.Description
    SaveLog(s, False)
    Resume Next
  End Sub

  ''' <summary>
  ''' Keeps showing the folder picker until the chosen folder, or one below it, holds an XMASTER,
  ''' EMASTER or MASTER file; choosing the unchanged path ends the loop at once. On an exception the
  ''' original path is returned.
  ''' </summary>
  Private Function GetMainMSPath(OriginalPath As String) As String
    Dim ok As Boolean
    Dim NewPath As String
    Try
      NewPath = ""
      ok = False
      Do Until ok = True
        NewPath = cFileSel.GetPath(OriginalPath, False)
        If NewPath = OriginalPath Then
          ok = True
        Else
          If cFile.FileExistsRecursed(NewPath, "XMASTER") = True Then
            ok = True
          Else
            If cFile.FileExistsRecursed(NewPath, "EMASTER") = True Then
              ok = True
            Else
              If cFile.FileExistsRecursed(NewPath, "MASTER") = True Then
                ok = True
              End If
            End If
          End If

          If ok = False Then
            MsgBox("Cannot see an MASTER/EMASTER/XMASTER file in that folder, or those within it. Please try again.")
          End If
        End If
      Loop
      GetMainMSPath = NewPath
    Catch ex As Exception
      GetMainMSPath = OriginalPath
      cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
  End Function
  ''' <summary>
  ''' Fills parallel 1-based arrays (room for 5000 entries) with the data file path, ticker, time
  ''' frame and field count of each index entry whose ticker length lies within MinCodeLen to
  ''' MaxCodeLen, and sets FileCount to the number filled. When EMASTER exists, its .DAT entries and
  ''' then any XMASTER .MWD entries are listed and the method returns; MASTER is read only when
  ''' there is no EMASTER.
  ''' </summary>
  Private Sub MakeFileList(MSBasePath As String, ByRef FileList() As String, ByRef Tickers() As String, ByRef TimeFrame() As String, ByRef NumFields() As Integer, ByRef FileCount As Integer)
    Dim filexmaster As String
    Dim fileemaster As String

    Dim filemaster As String

    Dim FileNum As String
    Dim tickercode As String

    Dim i As Integer
    Dim n As Integer

    Dim tc As String
    On Error GoTo ErrHandler

    'In all cases, the data is stored in files f???.dat or f???.mwd
    'The name of the files can be extracted from the xmaster, emaster, or master files in the ms data storage folder
    filexmaster = Path.Combine(MSBasePath, "XMASTER")
    fileemaster = Path.Combine(MSBasePath, "EMASTER")
    filemaster = Path.Combine(MSBasePath, "MASTER")
    ReDim FileList(5000)
    ReDim Tickers(5000)
    ReDim TimeFrame(5000)
    ReDim NumFields(5000)
    FileCount = 0


    ' One file number is reused for each index file; each is closed before the next is opened.
    n = FreeFile()

    If cFile.FileExists(fileemaster) = True Then
      SaveLog("Extracting filenames from " & fileemaster, False)
      FileOpen(n, fileemaster, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

      EMaster_H.Initialize()
      ' Reading the header at position 1 makes the later FileGets without a position step through
      ' the entries in turn.
      FileGet(n, EMaster_H, 1)
      Emaster_D.Initialize()
      Do Until (EOF(n))

        FileGet(n, Emaster_D)
        ' FileNum is a string; with Option Strict Off the comparison with 1 is numeric, so entries
        ' numbered 0 are skipped. Example: File_Number 12 gives F12.DAT in the same folder.
        FileNum = CStr(Emaster_D.File_Number)
        If FileNum >= 1 Then
          tickercode = ""
          For i = 0 To 13
            tc = Chr(Emaster_D.Symbol(i))
            If tc <> ChrW(0) Then
              tickercode = tickercode & tc
            Else
              Exit For
            End If
          Next
          If Len(tickercode) >= MinCodeLen And Len(tickercode) <= MaxCodeLen Then
            FileCount = FileCount + 1
            FileList(FileCount) = Path.Combine(MSBasePath, "F" & CStr(FileNum) & ".DAT")
            ' Time_Frame is a single character; CreateAsciiFile treats "I" as intraday and writes
            ' the character as the period column.
            TimeFrame(FileCount) = Chr(Emaster_D.Time_Frame)
            NumFields(FileCount) = Emaster_D.Number_Of_Fields
            Tickers(FileCount) = tickercode
            SaveLog("Adding F" & FileNum & ".DAT to file list", False)
          Else
            SaveLog("Skipping " & tickercode & " in F" & FileNum & ".DAT - ticker too short/long", False)

          End If
        End If
      Loop

      FileClose(n)

      If cFile.FileExists(filexmaster) = True Then
        XMaster_H.Initialize()
        Xmaster_D.Initialize()
        SaveLog("Extracting filenames from " & filexmaster, False)
        FileOpen(n, filexmaster, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        ' Header and entries are all 150 bytes, so after the header read each FileGet returns the
        ' next entry.
        FileGet(n, XMaster_H, 1)
        Do Until (EOF(n))
          FileGet(n, Xmaster_D)
          ' The file number is stored little-endian in bytes 65 and 66. Example: 44 and 1 give 44
          ' + 256 = 300, which is "F300.MWD".
          FileNum = CStr(Xmaster_D.ItemData(65) + 256 * Xmaster_D.ItemData(66))
          If FileNum >= 1 Then
            tickercode = ""
            ' The ticker occupies bytes 1 to 15 and ends at the first NUL byte.
            For i = 1 To 15
              tc = Chr(Xmaster_D.ItemData(0 + i))
              If tc <> ChrW(0) Then
                tickercode = tickercode & tc
              Else
                Exit For
              End If
            Next

            If Len(tickercode) >= MinCodeLen And Len(tickercode) <= MaxCodeLen Then
              FileCount = FileCount + 1
              FileList(FileCount) = Path.Combine(MSBasePath, "F" & CStr(FileNum) & ".MWD")
              TimeFrame(FileCount) = Chr(Xmaster_D.ItemData(62))
              ' -1 tells CreateAsciiFile to use the MWD layout, as no field count is taken from
              ' XMASTER.
              NumFields(FileCount) = -1
              Tickers(FileCount) = tickercode
              SaveLog("Adding [" & tickercode & "] - F" & FileNum & ".MWD to file list", False)
            Else
              SaveLog("Skipping [" & tickercode & "] in F" & FileNum & ".MWD - ticker too short/long", False)

            End If


          End If

        Loop

        FileClose(n)
      End If


      ' Returning here means MASTER is never read in a folder that has EMASTER.
      Exit Sub
    End If


    If cFile.FileExists(filemaster) = True Then
      Master_H.Initialize()
      Master_D.Initialize()
      SaveLog("Extracting filenames from " & filemaster, False)
      FileOpen(n, filemaster, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
      FileGet(n, Master_H, 1)

      Do Until (EOF(n))
        FileGet(n, Master_D)
        FileNum = CStr(Master_D.File_Number)
        If FileNum >= 1 Then
          tickercode = ""
          For i = 0 To 13
            tc = Chr(Master_D.Symbol(i))
            If tc <> ChrW(0) Then
              tickercode = tickercode & tc
            Else
              Exit For
            End If
          Next
          ' Trimming first means trailing spaces do not count towards the ticker length limits.
          tickercode = Trim(tickercode)
          If Len(tickercode) >= MinCodeLen And Len(tickercode) <= MaxCodeLen Then
            FileCount = FileCount + 1
            FileList(FileCount) = Path.Combine(MSBasePath, "F" & CStr(FileNum) & ".DAT")
            TimeFrame(FileCount) = Chr(Master_D.Time_Frame)
            NumFields(FileCount) = Master_D.Number_Of_Fields
            Tickers(FileCount) = tickercode
            SaveLog("Adding F" & FileNum & ".DAT to file list", False)
          Else
            SaveLog("Skipping " & tickercode & " in F" & FileNum & ".DAT - ticker too short/long", False)
          End If

        End If

      Loop

      FileClose(n)

    End If

    Exit Sub
' Logs and resumes with the next statement, so a bad entry is passed over and the list built so
' far is kept.
ErrHandler:
    ErrorNumber = Err.Number
    ErrorDesc = Err.Description

    SaveLog(ErrorNumber & " - " & ErrorDesc & " in " & Reflection.MethodBase.GetCurrentMethod().Name & " of module " & Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name, False)

    Resume Next
  End Sub
  ''' <summary>
  ''' Loads saved settings with fallbacks; without a saved low date the first cutoff is a week
  ''' before today, and the last cutoff is always set to today.
  ''' </summary>
  Private Sub frmImportMS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    On Error GoTo ErrHandler
    DoNotAddNewCompanies = cSettings.sGet("DoNotAddNewCompanies", False)
    MaxCodeLen = cSettings.sGet("MaxCodeLen", 40)
    MinCodeLen = cSettings.sGet("MinCodeLen", 1)

    txtMSPath.Text = cSettings.sGet("MSDATAPATH", "C:\MSDATA")

    txtOutputPath.Text = cSettings.sGet("MSEXPORTPATH", Path.Combine(FCVar.TEMP_DATA_PATH, "MSExport"))

    lblCutoffDate0.Text = cDateSubs.ShortFormatDate(cSettings.sGet("MSLOWDATE", DateTime.FromOADate(Now.ToOADate - 7)))
    lblCutoffDate1.Text = cDateSubs.ShortFormatDate(Now)

    chkExportAscii.Checked = cSettings.sGet("MSASCIIEXPORTCHECKED", False)
    chkImportIntoFC.Checked = cSettings.sGet("MSIMPORTCHECKED", True)
    chkMulVol.Checked = cSettings.sGet("MSMULVOLCHECKED", False)
    chkDateCutoff.Checked = cSettings.sGet("MSDATECUTOFFCHECKED", True)
    ' Shows the ticker length limits, since entries outside them are left out of the import and
    ' only logged.
    lblStatus.Text = "Ticker lengths " & CStr(MinCodeLen) & " to " & CStr(MaxCodeLen) & " only."
    If DoNotAddNewCompanies = True Then
      lblStatus.Text = lblStatus.Text & " (Not adding new companies)"
    End If
    Exit Sub

ErrHandler:
    cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  ''' <summary>
  ''' Writes one delimited text file, named after the cleaned ticker, into FCVar.MSDATAPATH, with a
  ''' header line and one row per record within the date range. Records are read from last to first
  ''' and the loop stops at the first one dated before FirstDate, so it relies on ascending date
  ''' order in the data file. If no row was written the file is erased.
  ''' </summary>
  Private Sub CreateAsciiFile(ByRef MSDataFilename As String, ByRef Tickercode As String, ByRef NumFields As Integer, ByRef TimeFrame As String, ByRef FirstDate As String, ByRef LastDate As String)
    On Error GoTo ErrHandler
    ''  filename: Name of binary file containing msdata
    ''  ticker: ticker to be saved
    Dim i As Integer
    Dim n As Integer
    Dim nrecs As Integer
    Dim NumPricesSaved As Integer = 0

    Dim reclen As Integer
    Dim s As String
    Dim Ev As Single
    Dim Open_Renamed(4) As Byte
    Dim High(4) As Byte
    Dim Low(4) As Byte

    Dim Close_Renamed(4) As Byte
    Dim Volume(4) As Byte

    Dim DateVar(4) As Byte
    Dim TimeVar(4) As Byte
    Dim OI(4) As Byte
    Dim oiv As Single

    Dim High_Renamed As Single
    Dim Low_Renamed As Single
    Dim CloseVar As Single
    Dim volumevar As Single
    Dim dts As String
    Dim tms As String
    Dim hh As String
    Dim CutoffDate As Integer
    Dim Separator As String
    Dim par As Integer
    Dim IncludeOI As Boolean
    Dim OutPath As String
    Dim filename As String
    Dim outf As System.IO.StreamWriter

    ' Uppercasing makes the "I" test and the written period column independent of the case in the
    ' index.
    TimeFrame = UCase(TimeFrame)

    ' A listed data file that does not exist is skipped without a log entry.
    If Not (cFile.FileExists(MSDataFilename)) Then Exit Sub


    ' The field separator becomes a semicolon when cDateSubs.CommaThousandSeparator is true; each
    ' header is written with commas and then converted.
    If cDateSubs.CommaThousandSeparator Then
      Separator = ";"
    Else
      Separator = ","
    End If

    OutPath = FCVar.MSDATAPATH

    Tickercode = FCSubs.CleanStockCode(Tickercode)

    filename = Path.Combine(OutPath, Tickercode & ".txt")

    ' -1 means nothing written yet; the first row in range sets it to 0, and it is checked after
    ' the loop to decide whether to keep the file.
    CutoffDate = -1

    outf = cFile.CreateOutputAsciiFile(filename)
    If outf Is Nothing Then
      SaveLog("Unable to create output file " & filename, False)
      Exit Sub
    End If

    ' par 1 means intraday. Open interest is written for eight-field intraday, seven-field daily
    ' and MWD files only.
    If UCase(TimeFrame) = "I" Then
      par = 1

      If NumFields = 8 Then
        IncludeOI = True
        outf.WriteLine(Replace("<TICKER>,<PER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>,<OPEN_INT>", ",", Separator))
      Else
        IncludeOI = False
        outf.WriteLine(Replace("<TICKER>,<PER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>", ",", Separator))
      End If
    Else
      par = 0

      If NumFields = 7 Or NumFields = -1 Then
        IncludeOI = True
        outf.WriteLine(Replace("<TICKER>,<PER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>,<OPEN_INT>", ",", Separator))
      Else
        IncludeOI = False
        outf.WriteLine(Replace("<TICKER>,<PER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>", ",", Separator))
      End If

    End If

    ' reclen comes from the chosen structure, for example 20 for Daily5 and 32 for Intraday8, and
    ' must match the file for random-access reads to land on records.
    If par = 1 Then
      If NumFields = 6 Then
        Call Intraday6.Initialize()
        reclen = Len(Intraday6)
      ElseIf NumFields = 7 Then
        Call Intraday7.Initialize()
        reclen = Len(Intraday7)
      ElseIf NumFields = 8 Then
        Call Intraday8.Initialize()
        reclen = Len(Intraday8)
      End If
    Else
      If NumFields = 5 Then
        Call Daily5.Initialize()

        reclen = Len(Daily5)

      ElseIf NumFields = 6 Then
        Call Daily6.Initialize()
        reclen = Len(Daily6)

      ElseIf NumFields = 7 Then
        Call Daily7.Initialize()
        reclen = Len(Daily7)
      ElseIf NumFields = -1 Then
        Call tMWD.Initialize()
        reclen = Len(tMWD)
      End If
    End If

    n = FreeFile()
    Call FileOpen(n, MSDataFilename, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, reclen)

    ' Only whole records are counted, so a trailing partial record is not read.
    nrecs = LOF(n) \ reclen
    ' Record 1 is never read because the loop continues only while i > 1.
    i = nrecs

    Do While i > 1

      If par = 1 Then
        If NumFields = 6 Then
          FileGet(n, Intraday6, i)

          DateVar = Intraday6.date_Renamed
          TimeVar = Intraday6.Time

          Open_Renamed = Intraday6.CloseP
          High = Intraday6.High
          Low = Intraday6.Low
          Close_Renamed = Intraday6.CloseP

          Volume = Intraday6.Volume


        ElseIf NumFields = 7 Then
          FileGet(n, Intraday7, i)

          DateVar = Intraday7.date_Renamed
          TimeVar = Intraday7.Time

          Open_Renamed = Intraday7.OpenP
          High = Intraday7.High
          Low = Intraday7.Low
          Close_Renamed = Intraday7.CloseP
          Volume = Intraday7.Volume


        ElseIf NumFields = 8 Then
          FileGet(n, Intraday8, i)
          DateVar = Intraday8.date_Renamed
          TimeVar = Intraday8.Time
          Open_Renamed = Intraday8.OpenP
          High = Intraday8.High
          Low = Intraday8.Low
          Close_Renamed = Intraday8.CloseP
          Volume = Intraday8.Volume
          OI = Intraday8.OI
        End If
      Else

        If NumFields = 5 Then
          FileGet(n, Daily5, i)
          DateVar = Daily5.date_Renamed
          Open_Renamed = Daily5.CloseP
          High = Daily5.High
          Low = Daily5.Low
          Close_Renamed = Daily5.CloseP
          Volume = Daily5.Volume


        ElseIf NumFields = 6 Then
          FileGet(n, Daily6, i)
          DateVar = Daily6.date_Renamed
          Open_Renamed = Daily6.OpenP
          High = Daily6.High
          Low = Daily6.Low
          Close_Renamed = Daily6.CloseP
          Volume = Daily6.Volume

        ElseIf NumFields = 7 Then
          FileGet(n, Daily7, i)
          DateVar = Daily7.date_Renamed
          Open_Renamed = Daily7.OpenP
          High = Daily7.High
          Low = Daily7.Low
          Close_Renamed = Daily7.CloseP
          Volume = Daily7.Volume
          OI = Daily7.OI
        ElseIf NumFields = -1 Then

          '' MWD option
          FileGet(n, tMWD, i)
          DateVar = tMWD.date_Renamed
          Open_Renamed = tMWD.OpenP
          High = tMWD.High
          Low = tMWD.Low
          Close_Renamed = tMWD.CloseP
          Volume = tMWD.Volume
          OI = tMWD.OI
        End If


      End If

      ' A record whose open converts to zero is skipped, but reading carries on with the previous
      ' record.
      Ev = fmsbin2ieee(Open_Renamed)
      If Ev Then

        ' The date value is written as digits; more than six digits are taken as the 2000s, so the
        ' leading digit is dropped and "20" prefixed, while six or fewer get "19". Example: a
        ' value of the form 1YYMMDD becomes 20YYMMDD.
        dts = Format(fmsbin2ieee(DateVar), "")
        If Len(dts) > 6 Then
          hh = "20"
          dts = Mid(dts, 2)
        Else
          hh = "19"
        End If

        dts = hh & dts

        ' Comparing 8-digit strings matches date order. A date after LastDate is skipped and
        ' reading goes on to older records; one before FirstDate ends the loop, as every earlier
        ' record is older still.
        If dts >= FirstDate Then
          If dts <= LastDate Then
            CutoffDate = 0


            NumPricesSaved = NumPricesSaved + 1

            ' Columns follow the header written above: ticker, period, date, time for intraday,
            ' then open to close with four decimals and volume as a whole number.
            outf.Write(Tickercode & Separator)
            outf.Write(TimeFrame & Separator)
            outf.Write(dts & Separator)
            If par = 1 Then
              ' Times longer than four digits are treated as HHMMSS and divided by 100 to HHMM;
              ' both paths then format as HH:MM. Example: 93000 becomes 930 and then "09:30".
              If Len(Format(fmsbin2ieee(TimeVar), "")) > 4 Then
                tms = fmsbin2ieee(TimeVar) / 100
                tms = Format(Val(tms), "00:00")
              Else
                tms = Format(fmsbin2ieee(TimeVar), "00:00")
              End If

              outf.Write(tms & Separator)
            End If
            outf.Write(Format(Ev, "0.0000") & Separator)
            High_Renamed = fmsbin2ieee(High)
            outf.Write(Format(High_Renamed, "0.0000") & Separator)
            Low_Renamed = fmsbin2ieee(Low)
            outf.Write(Format(Low_Renamed, "0.0000") & Separator)
            CloseVar = fmsbin2ieee(Close_Renamed)
            outf.Write(Format(CloseVar, "0.0000") & Separator)
            ' With chkMulVol ticked volumes are scaled up, so a stored 1234 is written as 123400.
            If chkMulVol.Checked Then
              volumevar = fmsbin2ieee(Volume) * 100
            Else
              volumevar = fmsbin2ieee(Volume)
            End If
            outf.Write(Format(volumevar, "0"))
            If IncludeOI Then
              oiv = fmsbin2ieee(OI)
              ' Open interest ends the row when included; otherwise WriteLine("") just ends it.
              outf.WriteLine(Separator & Format(oiv, "0"))
            Else

              outf.WriteLine("")
            End If
          End If
        Else
          Exit Do
        End If

      End If

      i = i - 1

    Loop

    FileClose(n)
    outf.Close()
    ' Erasing an empty file here keeps tickers with nothing in range out of the bulk import and
    ' the export.
    If CutoffDate <> 0 Then
      cFile.EraseFile(filename)
      s = "Nothing to write from " & MSDataFilename
    Else
      s = "Wrote " & CStr(NumPricesSaved) & " prices from " & MSDataFilename & " to " & filename
    End If
    SaveLog(s, False)
    Exit Sub
' Errors 75 and 6 (overflow) are logged and resumed so the rest of the file is processed; any
' other error closes both files and abandons this ticker, leaving any partly written text file in
' place.
ErrHandler:
    ErrorNumber = Err.Number
    ErrorDesc = Err.Description

    SaveLog(ErrorNumber & " - " & ErrorDesc & " in " & Reflection.MethodBase.GetCurrentMethod().Name & " of module " & Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name, False)
    If ErrorNumber = 75 Then
      Resume Next
    ElseIf ErrorNumber = 6 Then
      cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
      Resume Next
    Else
      cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
      If Not outf Is Nothing Then
        outf.Close()
      End If
      FileClose(n)
      Exit Sub
    End If
  End Sub
  ''' <summary>
  ''' Saves settings through ExitForm when the user closes the window.
  ''' </summary>
  Private Sub frmImportMS_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
      ExitForm()
    End If
  End Sub
  ''' <summary>
  ''' Handles both cutoff labels, told apart by Tag. A pick that would put the first date after the
  ''' last, or the last before the first, is refused, and the edited label is set equal to the other
  ''' one instead.
  ''' </summary>
  Private Sub lblCutoffDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    '' tag - 0 - from date, 1 - to date
    Dim lbl As Label
    Dim ofd As Date
    Dim nfd As Date
    Dim tag As Integer
    On Error GoTo ErrHandler
    lbl = eventSender
    tag = lbl.Tag
    If tag = 1 Then
      ' The to-date picker always opens on today; the from-date picker opens on its current value,
      ' or 30 days back when blank.
      ofd = Now.Date
    Else
      If lbl.Text <> "" Then
        ofd = DateValue(lbl.Text)
      Else
        ofd = Now.Date.AddDays(-30)
      End If
    End If
    nfd = cGetDate.GetDate("Choose date", ofd)
    If CLng(nfd.ToOADate) <> 0 Then
      '' ok pressed
      If tag = 0 And nfd > DateValue(lblCutoffDate1.Text) Then
        lblCutoffDate0.Text = lblCutoffDate1.Text
        MsgBox("First date must be less than or equal to last date")
        Exit Sub
      End If
      If tag = 1 And nfd < DateValue(lblCutoffDate0.Text) Then
        lblCutoffDate1.Text = lblCutoffDate0.Text
        MsgBox("Last date must be greater than or equal to first date")
        Exit Sub
      End If
      lbl.Text = CStr(nfd.Date)
    End If

    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  ''' <summary>
  ''' Persists paths, options and the low cutoff date, the latter as a whole OLE Automation day
  ''' number, then hides the form rather than closing it. The high cutoff is not saved because Load
  ''' always sets it to today.
  ''' </summary>
  Private Sub ExitForm()
    If Working Then Exit Sub

    On Error GoTo ErrHandler

    cSettings.sSet("MSDATAPATH", txtMSPath.Text)
    cSettings.sSet("MSEXPORTPATH", txtOutputPath.Text)
    If lblCutoffDate0.Text <> "" Then
      cSettings.sSet("MSLOWDATE", CLng(DateValue(lblCutoffDate0.Text).ToOADate))
    End If
    cSettings.sSet("MSASCIIEXPORTCHECKED", chkExportAscii.Checked)
    cSettings.sSet("MSIMPORTCHECKED", chkImportIntoFC.Checked)
    cSettings.sSet("MSDATECUTOFFCHECKED", chkDateCutoff.Checked)

    cSettings.sSet("MSMULVOLCHECKED", chkMulVol.Checked)

    Me.Hide()
    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  ''' <summary>
  ''' Relays clsImportPrices progress to the same picture box used for the per-folder progress.
  ''' </summary>
  Private Sub NewImp_Progress(StatusString As String, CurrentCount As Integer, TotalCount As Integer) Handles NewImp.Progress
    cProgress.ShowProgressString(pic1, CurrentCount, TotalCount, StatusString)
  End Sub
  ''' <summary>
  ''' Does nothing unless chkLog is ticked; each message then goes to cLog and is appended to
  ''' MSImportLog.txt in FCVar.DATAPATH, which is erased first when ClearLogFirst is true.
  ''' </summary>
  Private Sub SaveLog(Message As String, ClearLogFirst As Boolean)
    On Error GoTo ErrHandler
    If chkLog.Checked = True Then

      cLog.AddAction(Message)
      Dim filename As String

      filename = Path.Combine(FCVar.DATAPATH, "MSImportLog.txt")
      If ClearLogFirst = True Then
        cFile.EraseFile(filename)
      End If

      Dim n As Integer
      n = FreeFile()
      cFile.AppendToTextFile(filename, Message, False)

    End If
    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  ''' <summary>
  ''' Appends each immediate subfolder of MSBaseFolder to FolderList after FolderCount, without
  ''' recursion. Dir with the Directory attribute also returns ordinary files, so GetAttr confirms
  ''' each name is a folder. Paths are built from txtMSPath.Text, which is what cmdOK_Click passes
  ''' as MSBaseFolder.
  ''' </summary>
  Private Sub MakeFolderList(ByRef FolderList() As String, ByRef FolderCount As Integer, ByRef MSBaseFolder As String)
    Dim foldername As String
    On Error GoTo ErrHandler
    foldername = Dir(Path.Combine(MSBaseFolder, "*."), FileAttribute.Directory)
    Do While foldername <> ""
      If (foldername <> ".") And (foldername <> "..") Then
        If (GetAttr(Path.Combine(txtMSPath.Text, foldername)) And FileAttribute.Directory) = FileAttribute.Directory Then
          FolderCount = FolderCount + 1
          FolderList(FolderCount) = Path.Combine(txtMSPath.Text, foldername)
        End If
      End If
      foldername = Dir()
    Loop
    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  ''' <summary>
  ''' Re-enables the Buttons, ComboBoxes and Labels directly on the form (the Controls collection
  ''' holds only top-level controls) and clears Working.
  ''' </summary>
  Private Sub EnableControls()
    Dim ThisControl As Object
    On Error GoTo ErrHandler

    'v I don't understand why this screws up...
    For Each ThisControl In Controls
      If TypeOf (ThisControl) Is Button Then ThisControl.Enabled = True
      If TypeOf (ThisControl) Is ComboBox Then ThisControl.Enabled = True
      If TypeOf (ThisControl) Is Label Then ThisControl.Enabled = True

    Next
    cDelay.DoEvents()
    Working = False
    Exit Sub
ErrHandler:
    Resume Next

  End Sub
  ''' <summary>
  ''' Disables the same three control types and sets Working before the import begins; check boxes
  ''' and text boxes stay enabled.
  ''' </summary>
  Private Sub DisableControls()
    Dim ThisControl As Object
    On Error GoTo ErrHandler

    For Each ThisControl In Controls
      If TypeOf (ThisControl) Is Button Then ThisControl.Enabled = False
      If TypeOf (ThisControl) Is ComboBox Then ThisControl.Enabled = False
      If TypeOf (ThisControl) Is Label Then ThisControl.Enabled = False
    Next
    Working = True
    cDelay.DoEvents()
    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
    Resume Next
  End Sub
  ''' <summary>
  ''' Converts a 4-byte Microsoft Binary Format single to an IEEE single. The MBF exponent is byte 3
  ''' and the sign is bit 7 of byte 2; the IEEE exponent is 2 lower, its upper seven bits go into
  ''' byte 3 beside the sign and its lowest bit becomes the top bit of byte 2. An exponent byte of 0
  ''' means zero, and the function returns 0. Example: bytes 00 00 00 81 give E = 127, byte 3 = 3F
  ''' and byte 2 = 80, which is 1.0.
  ''' </summary>
  Public Function fmsbin2ieee(ByRef msbin() As Byte) As Single
    Dim iee(3) As Byte
    Dim s As Byte
    Dim E As Byte
    s = msbin(2) And &H80
    If msbin(3) Then
      iee(3) = iee(3) Or s
      E = msbin(3) - 2
      iee(3) = iee(3) Or (E \ 2)
      iee(2) = iee(2) Or ((E * 128&) And &HFF&)

      iee(2) = iee(2) Or (msbin(2) And &H7F&)
      iee(1) = msbin(1)
      iee(0) = msbin(0)
      fmsbin2ieee = BitConverter.ToSingle(iee, 0)
    End If

  End Function

  Private Sub chkImportIntoFC_CheckedChanged(sender As Object, e As EventArgs) Handles chkImportIntoFC.CheckedChanged

  End Sub

  Private Sub lblStatus_Click(sender As Object, e As EventArgs) Handles lblStatus.Click

  End Sub
End Class
