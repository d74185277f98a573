' Fills a tree of companies grouped by sector from cCo when Fill is clicked; Exit only hides the
' form. GetSectors first gathers the upper-cased sector text of every non-deleted company. It then
' adds an "Undefined" root and a heading or company node for each gathered sector. A second pass
' places each company with a sector under that sector's node. Node names are "K" plus a ticker or
' sector, and every lookup goes through those names.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class frmSectors
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub cmdFill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFill.Click
        GetSectors()
    End Sub

    Private Sub frmSectors_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub GetSectors()
        On Error GoTo ErrHandler
        Dim lngSTreeIndex As Integer
        Dim lngCounter As Integer
        ' Collection.Add without a key keeps duplicates, so a sector shared by several companies
        ' is listed once per company.
        Dim mCollSectors As New Collection
        Dim strSector As String
        Dim cC As clsCompany

        TreeView1.Nodes.Clear()

        cSubs.BusyMouse()

        For Each cC In cCo
            strSector = UCase(Trim(cC.Sector))
            If cC.Deleted = False And Trim(strSector) <> "-" And Trim(strSector) <> "" Then
                mCollSectors.Add(strSector)
            End If
        Next

        'Add a heading for Undefined
        Dim SNodeX As TreeNode
        SNodeX = TreeView1.Nodes.Add("Undefined")
        SNodeX.Name = "K"

        'Add the sectors
        For lngCounter = 1 To mCollSectors.Count

            cC = cCo.CompanyByCode(mCollSectors(lngCounter))
            strSector = ""
            ' When no node has that name, indexing the empty result fails. ErrHandler logs this
            ' and resumes, and strSector keeps the empty value from the line above. For a repeated
            ' sector, Find hits the node added the first time, so its Tag is not empty and the
            ' sector is skipped.
            strSector = TreeView1.Nodes.Find("K" & mCollSectors(lngCounter), True)(0).Tag


            ' A sector that matches a company code becomes that company's node, not a heading. It
            ' goes under the company's own sector, or at the root if the company has none.
            If Trim(cC.ticker) <> "" And strSector = "" Then

                If Trim(cC.Sector) <> "-" And Trim(cC.Sector) <> "" Then
                    lngSTreeIndex = CInt(TreeView1.Nodes("K" & Trim(cC.Sector)).Index)
                    SNodeX = TreeView1.Nodes(lngSTreeIndex).Nodes.Add(cCo.CompanyTitle(Trim(cC.ticker)) & " (" & Trim(cC.ticker) & ")")
                    SNodeX.Tag = Trim(cC.ticker)
                    SNodeX.Name = "K" & Trim(cC.ticker)
                Else
                    'No Sector
                    SNodeX = TreeView1.Nodes.Add(cCo.CompanyTitle(Trim(cC.ticker)) & " (" & Trim(cC.ticker) & ")")
                    SNodeX.Tag = Trim(cC.ticker)
                    SNodeX.Name = "K" & Trim(cC.ticker)
                End If
            ElseIf strSector = "" Then
                'A sector that is not a ticker gets its own heading
                SNodeX = TreeView1.Nodes.Add(mCollSectors(lngCounter))
                SNodeX.Tag = mCollSectors(lngCounter)
                SNodeX.Name = "K" & mCollSectors(lngCounter)
            End If

        Next
        'Go through the sectors that are in cCompanies and add them if not there.

        For Each cC In cCo
            If Trim(cC.Sector) <> "" And Trim(cC.Sector) <> "-" Then

                If Trim(cC.Sector) = "-" Then cC.Sector = ""
                ' Set to Undefined so a failed sector lookup, skipped by Resume Next, files the
                ' company there.
                SNodeX = TreeView1.Nodes(0)
                ' From here to the end, errors fall through to the next statement instead of
                ' reaching ErrHandler.
                On Error Resume Next
                ' Companies already placed, including those added in the first loop, are skipped.
                If TreeView1.Nodes.Find("K" & Trim(cC.ticker), True).Length = 0 Then
                    'There is no node
                    SNodeX = TreeView1.Nodes.Find("K" & Trim(cC.Sector), True)(0)
                    SNodeX = SNodeX.Nodes.Add(cCo.CompanyTitle(Trim(cC.ticker)) & " (" & Trim(cC.ticker) & ")")
                    SNodeX.Tag = Trim(cC.ticker)
                    SNodeX.Name = "K" & Trim(cC.ticker)
                End If
            End If
        Next

        TreeView1.Refresh()

        cSubs.NormalMouse()
        cDelay.DoEvents()

        Exit Sub
ErrHandler:
        ' These two error numbers resume without a log entry; every other error is logged before
        ' resuming.
        If Err.Number = 35602 Then
            Resume Next
        End If

        If Err.Number = 35601 Then
            Resume Next
        End If
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
End Class
