Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The program's resources: the .resx of each form that reads its own resources, and the
''' pictures and icons of My.Resources. A missing or mistyped entry stops the form's
''' InitializeComponent, or the menu or window that shows the picture.
''' </summary>
<Collection("Database")>
Public Class ResourcesTests

    <Fact>
    Public Sub EachFormThatReadsResourcesOpens()
        Dim Forms() As Func(Of Form) = {
            Function() New frmAboutPro, Function() New frmAudioAlerts, Function() New frmChart("1", ""),
            Function() New frmCompanyDetails, Function() New frmDiagnose, Function() New frmEditWatchlists,
            Function() New frmFormulaEntry, Function() New frmFormulaPicker, Function() New frmMain,
            Function() New frmMainNew, Function() New frmOutput, Function() New frmRename, Function() New frmSettings,
            Function() New frmSetupIndicators, Function() New frmSetupOtherURLS, Function() New frmSetupWatchIndex,
            Function() New frmSplashPro, Function() New frmSplashSE, Function() New frmTradeTester}
        For Each MakeForm As Func(Of Form) In Forms
            MakeForm().Dispose()
        Next
    End Sub

    <Fact>
    Public Sub EachMyResourcesPictureAndIconLoads()
        Dim Count As Integer = 0
        For Each p As PropertyInfo In GetType(Global.FCharts2.My.Resources.Resources).GetProperties(BindingFlags.Static Or BindingFlags.NonPublic)
            If p.PropertyType Is GetType(Bitmap) OrElse p.PropertyType Is GetType(Icon) Then
                Assert.True(p.GetValue(Nothing) IsNot Nothing, p.Name)
                Count += 1
            End If
        Next
        Assert.Equal(56, Count)
    End Sub
End Class
