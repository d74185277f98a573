' Handles rating labels and the ratings mode. LoadRatingTitles fills four shared titles from
' settings, with fixed fallbacks. RenameRatings opens the title editor for registered users only,
' and SimplifiedRatings forces the simplified mode for everyone else.
Imports LibLorbetoWin.Globals

Public Module modSubsRatings
    Public ReadOnly Property SimplifiedRatings() As Boolean
        Get
            ' Registered users get the stored setting, defaulting to True; unregistered users
            ' always get True.
            If FCVar.Registered Then Return cSettings.sGet("SimplifiedRatings", True)
            Return True
        End Get
    End Property
    ''' <summary>
    ''' An upper bound of 3 gives four titles, indices 0 to 3.
    ''' </summary>
    Public RatingTitle(3) As String
    Public Sub LoadRatingTitles()
        Try
            Dim i As Integer
            For i = 0 To 3
                ' Keys run from RatingTitle1 to RatingTitle4 (i + 1). An empty stored value falls
                ' back to "(1)", "(2)", "ex-(1)" or "ex-(2)".
                RatingTitle(i) = cSettings.sGet("RatingTitle" & CStr(i + 1), "")
                If RatingTitle(i) = "" Then
                    Select Case i
                        Case 0 : RatingTitle(i) = "(1)"
                        Case 1 : RatingTitle(i) = "(2)"
                        Case 2 : RatingTitle(i) = "ex-(1)"
                        Case 3 : RatingTitle(i) = "ex-(2)"
                    End Select
                End If
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when registered and the dialog closes with OK. Unregistered users get
    ''' False without any form shown, and errors are logged and also give False. The Using block
    ''' disposes the form however the dialog ends.
    ''' </summary>
    Public Function RenameRatings() As Boolean
        Dim ret As Boolean
        ret = False
        Try

            If FCVar.Registered Then
                Using frmR As New frmRatingTitles
                    If frmR.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ret = True
                    End If
                End Using
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Return ret
    End Function
End Module
