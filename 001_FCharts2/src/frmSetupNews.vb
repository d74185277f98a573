Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals.modGlobals
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports VB = Microsoft.VisualBasic

Friend Class frmSetupNews
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set while the list is rebuilt so that adding and selecting rows doesn't redisplay each one;
    ''' NewsToForm calls DisplayCurrent once at the end.
    ''' </summary>
    Private SuppressChange As Boolean
    ''' <summary>
    ''' ExtractDate cuts the first Len(NewsDateFormat) characters of a row, so changing this format
    ''' changes how rows are parsed back.
    ''' </summary>
    Private Const NewsDateFormat As String = "yyyy-MM-dd"

    Private Sub lstNews_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNews.SelectedIndexChanged
1:      If Not SuppressChange Then
2:          DisplayCurrent()
3:      End If

    End Sub

    ''' <summary>
    ''' The Tags keep the values shown at selection time, so cmdChange_Click can find the stored
    ''' item after txtNews has been edited.
    ''' </summary>
    Private Sub DisplayCurrent()
4:      If Me.lstNews.SelectedIndex >= 0 Then
5:          Me.lblDate.Text = cDateSubs.ShortFormatDate(ExtractDate(Me.lstNews.Text))
6:          Me.lblDate.Tag = Me.lblDate.Text
7:          Me.lblTicker.Text = ExtractTicker(Me.lstNews.Text)
8:          Me.lblTicker.Tag = Me.lblTicker.Text
9:          Me.txtNews.Text = ExtractNewsDetails(Me.lstNews.Text)
10:         Me.txtNews.Tag = Me.txtNews.Text
11:         Me.cmdDeleteNews.Enabled = True
12:     Else
13:         Me.txtNews.Text = ""
14:         Me.txtNews.Tag = ""
15:         Me.lblDate.Text = ""
16:         Me.lblDate.Tag = ""
17:         Me.lblTicker.Text = ""
18:         Me.lblTicker.Tag = ""
19:         Me.cmdDeleteNews.Enabled = False
20:     End If
21:     cDelay.DoEvents()
    End Sub

    ''' <summary>
    ''' Replaces the stored item rather than editing it in place: the old item is found through the
    ''' Tag values DisplayCurrent saved, and the new one is built from the current control text. An
    ''' empty date Tag means nothing was selected, since DisplayCurrent clears the Tags then.
    ''' </summary>
    Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click
        If CStr(Me.lblDate.Tag) = "" Then Exit Sub
22:     cNewsDB.DeleteNewsItem(CStr(Me.lblTicker.Tag), DateValue(CStr(Me.lblDate.Tag)), CStr(Me.txtNews.Tag), True)
23:     cNewsDB.AddNewsItem(Me.lblTicker.Text, DateValue(Me.lblDate.Text), Me.txtNews.Text, True)
24:     NewsToForm()

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
25:     Me.Hide()
26:     cDelay.DoEvents()

    End Sub

    Private Sub frmSetupNews_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
27:     NewsToForm()

    End Sub

    Private Sub cmdDeleteNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteNews.Click
28:     If Me.lstNews.SelectedItems.Count = 0 Then
29:         MsgBox("Please select one or more news items to delete. Hold CNTRL and click to multi select.")
30:         Exit Sub
31:     End If
32:     If MsgBox("About to delete all selected news items. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
33:         With Me.lstNews
34:             For i As Integer = .Items.Count - 1 To 0 Step -1
35:                 If .GetSelected(i) Then
36:                     cNewsDB.DeleteNewsItem(ExtractTicker(GetItemString(Me.lstNews, i)), ExtractDate(GetItemString(Me.lstNews, i)), ExtractNewsDetails(GetItemString(Me.lstNews, i)), False)
37:                 End If
38:             Next
39:         End With
40:         cNewsDB.SaveAllNews()
41:         cNewsDB.LoadAllNews(True)
42:         NewsToForm()
43:     End If

    End Sub

    Private Sub NewsToForm()
        Dim MaxIndex As Integer
        Dim MaxCount As Integer

44:     On Error GoTo Err_Handler

45:     SuppressChange = True
46:     Me.lstNews.Items.Clear()

        Dim poItem As clsNewsItem

47:     For Each poItem In cNewsDB
48:         MaxCount = MaxCount + 1
49:         Me.lstNews.Items.Add(Format(poItem.NewsDate, NewsDateFormat) & " - " & poItem.NewsTicker & " : " & poItem.NewsDetails)
54:         If MaxIndex = 0 And poItem.NewsDate >= Now Then
55:             MaxIndex = MaxCount
56:         End If
57:     Next
58:     SuppressChange = False
59:     If MaxCount > 0 Then
60:         If MaxIndex <> 0 Then
61:             Me.lstNews.SelectedIndex = MaxIndex - 1
62:         Else
63:             Me.lstNews.SelectedIndex = 0
64:         End If
65:         Me.lstNews.SetSelected(Me.lstNews.SelectedIndex, True)
66:     End If
67:     Call DisplayCurrent()

68:     Exit Sub
Err_Handler:
69:     cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
71:     Resume Next
    End Sub

    Private Sub cmdImportNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImportNews.Click
        Dim sPath As String
        Dim sFile As String
        Dim sDefaultFilename As String

72:     On Error GoTo ErrorHandler

73:     sPath = cSettings.sGet("NEWSPATH", DATAPATH)
74:     sFile = "File must consist of TICKER, DATE, NEWS TEXT on sequential rows."
75:     sDefaultFilename = System.IO.Path.Combine(sPath, "NewsImport.txt")
76:     sFile = cFileSel.AskForFilename(sFile, sDefaultFilename, "*.CSV;*.TXT")

77:     If sFile <> "" Then
78:         cNewsDB.LoadAllNews(sFile, False) 'import
79:         cSettings.sSet("NEWSPATH", cFile.PathOnly(sFile))
81:         NewsToForm()
82:     End If

83:     Exit Sub
ErrorHandler:
84:     cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
86:     Resume Next
    End Sub

    ''' <summary>
    ''' Reads only the first Len(NewsDateFormat) = 10 characters. If no row is selected, it returns
    ''' the default Date value.
    ''' </summary>
    Private Function ExtractDate(ByVal sRow As String) As Date
87:     If Me.lstNews.SelectedIndex >= 0 Then
88:         ExtractDate = DateValue(VB.Left(sRow, Len(NewsDateFormat)))
89:     End If
    End Function

    ''' <summary>
    ''' Takes the text between the first "- " and " : ". For "yyyy-MM-dd - ABC : x", "- " is at 12
    ''' and " : " is at 17, so Mid(row, 14, 17 - 1 - 13 = 3) gives "ABC". The dashes inside the date
    ''' are followed by digits, so they do not match "- ". A row without " : " gives "@".
    ''' </summary>
    Private Function ExtractTicker(ByVal sRow As String) As String
        Dim StartPoint As Integer
        Dim EndPoint As Integer

90:     ExtractTicker = ""
91:     If Me.lstNews.SelectedIndex >= 0 Then
92:         EndPoint = InStr(sRow, " : ")
93:         If EndPoint > 0 Then
94:             StartPoint = InStr(sRow, "- ")
95:             If StartPoint > 0 Then
96:                 ExtractTicker = Mid(sRow, StartPoint + 2, EndPoint - 1 - (StartPoint + 1))
97:             End If
98:         Else
99:             ExtractTicker = "@"
100:         End If
101:     End If
    End Function

    ''' <summary>
    ''' Skips past " : " to the space before the details, and Trim removes that space. Without " :
    ''' ", StartPoint is 0, so the text after the first "- " is used.
    ''' </summary>
    Private Function ExtractNewsDetails(ByVal sRow As String) As String
        Dim StartPoint As Integer

102:     ExtractNewsDetails = ""
103:     If Me.lstNews.SelectedIndex >= 0 Then
104:         StartPoint = InStr(sRow, " : ")
105:         If StartPoint > 0 Then
106:             StartPoint = StartPoint + 2
107:         Else
108:             StartPoint = InStr(StartPoint + 1, sRow, "- ") + 2
109:         End If
110:         ExtractNewsDetails = Trim(Mid(sRow, StartPoint))
111:     End If
    End Function
End Class
