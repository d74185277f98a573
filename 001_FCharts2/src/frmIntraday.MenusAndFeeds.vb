Imports LibLorbeto
Imports VB = Microsoft.VisualBasic

Partial Public Class frmIntraday
    Inherits Form


    Private Sub AudioAlertsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AudioAlertsToolStripMenuItem.Click
        ' Unregistered users get no response from this menu item; the dialog opens only when
        ' Registered is True.
        If FCVar.Registered = True Then
            Dim fAlert As New frmAudioAlerts
            ' ShowDialog blocks this window until the alerts dialog closes.
            fAlert.ShowDialog()
        End If
    End Sub

    Private Sub LiveScannerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LiveScannerToolStripMenuItem.Click
        ' Keeps one scanner window per chart form, so later clicks show the same instance instead
        ' of creating another.
        If fLiveScan Is Nothing Then
            fLiveScan = New frmIntradayScanner
        End If
        ' Show is modeless, so the chart stays usable while the scanner is open.
        fLiveScan.Show()
    End Sub

    Private Sub IntradaySettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IntradaySettingsToolStripMenuItem.Click
        Dim fSetting As New frmIntradaySettings
        fSetting.ShowDialog()
        fSetting.Close()
    End Sub

    Private Class clsFeedItem

        Public Property Title As String

        Public Property FeedIndex As Integer

    End Class


    Private Enum eFeeds

        ''' <summary>
        ''' Zero is the default of an unset eFeeds value, so it reads as NOFEED.
        ''' </summary>
        NOFEED = 0
        QTFEED = 1
        MKFEED = 2
        XLFEED = 3
        DDEFEED = 4
        QCFEED = 5
        IBFEED = 6
        FileFeed = 7
        NQFEED = 8
        YHFEED = 9
    End Enum

    Private Class clsQTPF
        Private mvarID As String        'local copy
        Private mvarTitle As String        'local copy

        Property Title() As String
            Get
                'used when retrieving value of a property, on the right side of an assignment.
                'Syntax: Debug.Print X.Title
                Title = mvarTitle
            End Get
            Set(value As String)
                'used when assigning a value to the property, on the left side of an assignment.
                'Syntax: X.Title = 5
                mvarTitle = Value
            End Set
        End Property


        Property ID() As String
            Get
                'used when retrieving value of a property, on the right side of an assignment.
                'Syntax: Debug.Print X.ID
                ID = mvarID
            End Get
            Set(value As String)
                'used when assigning a value to the property, on the left side of an assignment.
                'Syntax: X.ID = 5
                mvarID = Value
            End Set
        End Property

    End Class


End Class
