Imports LibLorbetoWin.Globals

Public Class frmSetupIndexTitles
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Control arrays indexed 0 to 9, filled in the Load handler from the separately named designer
    ''' controls so that all ten slots can be handled in loops.
    ''' </summary>
    Private Label1 As System.Windows.Forms.Label()
    Private txtCode As System.Windows.Forms.TextBox()
    Private txtIndex As System.Windows.Forms.TextBox()

    ''' <summary>
    ''' Hides the form without saving, so the shared IndexTitle and IndexCode values keep their
    ''' previous contents.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Hide()
        cDelay.DoEvents()

    End Sub


	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        cHelp.ShowHelp("Indexes")

    End Sub

    ''' <summary>
    ''' All ten slots are saved before the form is hidden.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        SaveIndexTitles()

        Me.Hide()
        cDelay.DoEvents()

    End Sub


    Private Sub frmIndexTitles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' Any error is logged with the method name, and execution resumes at the next statement,
        ' so one failing assignment does not stop the rest of the setup.
        On Error GoTo L0

        ReDim txtCode(9)
        ReDim txtIndex(9)
        ReDim Label1(9)

        txtCode(0) = _txtCode_0
        txtCode(1) = _txtCode_1
        txtCode(2) = _txtCode_2
        txtCode(3) = _txtCode_3
        txtCode(4) = _txtCode_4
        txtCode(5) = _txtCode_5
        txtCode(6) = _txtCode_6
        txtCode(7) = _txtCode_7
        txtCode(8) = _txtCode_8
        txtCode(9) = _txtCode_9

        txtIndex(0) = _txtIndex_0
        txtIndex(1) = _txtIndex_1
        txtIndex(2) = _txtIndex_2
        txtIndex(3) = _txtIndex_3
        txtIndex(4) = _txtIndex_4
        txtIndex(5) = _txtIndex_5
        txtIndex(6) = _txtIndex_6
        txtIndex(7) = _txtIndex_7
        txtIndex(8) = _txtIndex_8
        txtIndex(9) = _txtIndex_9

        Label1(0) = _Label1_0
        Label1(1) = _Label1_1
        Label1(2) = _Label1_2
        Label1(3) = _Label1_3
        Label1(4) = _Label1_4
        Label1(5) = _Label1_5
        Label1(6) = _Label1_6
        Label1(7) = _Label1_7
        Label1(8) = _Label1_8
        Label1(9) = _Label1_9

        ' Row labels show 1 to 10 to match the 1-based slot numbers used by IndexTitle and
        ' IndexCode.
        Dim i As Integer = 0
        Do While i <= 9
            Label1(i).Text = CStr(i + 1)
            i = i + 1
        Loop

        ' This call must come after the array wiring above, because LoadTitles writes through
        ' txtIndex and txtCode.
        LoadTitles()

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next
    End Sub
	
	Private Sub LoadTitles()

        On Error GoTo L0

        LoadIndexTitles()
        ' Slots are numbered 1 to 10 while the control arrays start at 0, so the code uses i - 1;
        ' slot 1 fills txtIndex(0).
        Dim i As Integer = 1
        Do While i <= 10
            txtIndex(i - 1).Text = IndexTitle(i)
            txtCode(i - 1).Text = IndexCode(i)
            i = i + 1
        Loop

        Exit Sub

L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

	Private Sub SaveIndexTitles()

        On Error GoTo L0

        Dim i As Integer = 1
        Do While i <= 10
            ' A blank or whitespace-only title gets a default name, so slot 3 becomes "Index 3".
            If Trim(txtIndex(i - 1).Text) = "" Then txtIndex(i - 1).Text = "Index " & i
            ' The code is always rebuilt from the slot number, so slot 3 is saved as "IDX3"
            ' whatever was typed.
            txtCode(i - 1).Text = "IDX" & i
            ' Setting keys carry the slot number, for example "IndexTitle3" and "IndexCode3".
            cSettings.sSet("IndexTitle" & i, txtIndex(i - 1))
            cSettings.sSet("IndexCode" & i, txtCode(i - 1))
            ' The shared arrays are updated as well, so the new values take effect without
            ' reloading the settings.
            IndexCode(i) = txtCode(i - 1).Text
            IndexTitle(i) = txtIndex(i - 1).Text
            i = i + 1
        Loop

        Exit Sub

L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub
End Class
