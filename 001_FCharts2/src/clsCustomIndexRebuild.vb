' Rebuilds ten custom index price files by summing the prices of their member companies. For each
' index slot from 1 to 10, it makes sure a company entry exists and clears and reopens the index
' database. It then merges every non-deleted member's records into that database date by date,
' saving the file only when at least one member was found. Progress is reported through events
' between Started and Finished, and the cursor stays busy for the whole run.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCustomIndexRebuild

    Public Event Started()
    Public Event Progress(Status As String, CurrentCount As Integer, TotalCount As Integer)
    Public Event Finished(Cancelled As Boolean)

    Public Sub RebuildCustomIndexes()

        Dim dbIndex As clsEODDB
        Dim dbTicker As clsEODDB
        Dim cP As clsPrice
        Dim I As Integer
        Dim intTotalPrices As Integer
        Dim intTotalRecords As Integer
        Dim co As clsCompany
        Dim intPriceCount As Integer
        Dim pExisting As clsPrice

        intTotalRecords = 0

        RaiseEvent Started()

        cSubs.BusyMouse()
        dbIndex = New clsEODDB
        dbTicker = New clsEODDB
        intTotalRecords = FCVar.cCo.Count

        For I = 1 To 10

            co = FCVar.cCo.CompanyOrNothing(IndexCode(I))
            ' The local co exists only so its Title can be shown in progress messages; the entry
            ' stored in FCVar.cCo is created by AddNewCompany.
            If co Is Nothing Then
                co = New clsCompany
                co.Title = IndexTitle(I)
                co.Ticker = IndexCode(I)
                FCVar.cCo.AddNewCompany(IndexCode(I), IndexTitle(I))
            End If
            dbIndex.DeleteDB((IndexCode(I)))
            dbIndex.LoadPriceFile(IndexCode(I), True)
            RaiseEvent Progress("Initialising: " & co.Title, I, 10)
            intPriceCount = 0
            For Each S As clsCompany In FCVar.cCo
                intTotalPrices += 1
                If Not S.Deleted Then
                    If S.InIndex(I) Then
                        intPriceCount = intPriceCount + 1
                        dbTicker.LoadPriceFile(S.Ticker)
                        If dbTicker.Count > 0 Then
                            Dim intTiC As Integer = dbTicker.Count
                            For intRecord As Integer = 1 To intTiC
                                cP = dbTicker.PriceByIndex(intRecord)
                                cP.Ticker = IndexCode(I)
                                ' The first member with a given date seeds that bar. For later
                                ' members, the stored bar's open, high, low, close and volume are
                                ' added into cP before it is added again, so a stored close of 10
                                ' plus a member close of 5 leaves cP.Close at 15.
                                If Not dbIndex.PriceExistsInRam(cP.DateOfTrade) Then
                                    dbIndex.AddPriceToRam(cP, True)
                                Else
                                    pExisting = dbIndex(cP.DateOfTrade)
                                    cP.Open = cP.Open + pExisting.Open
                                    cP.High = cP.High + pExisting.High
                                    cP.Low = cP.Low + pExisting.Low
                                    cP.Close = cP.Close + pExisting.Close
                                    cP.Volume = cP.Volume + pExisting.Volume
                                    dbIndex.AddPriceToRam(cP, True)
                                End If


                            Next

                            cDelay.DoEvents()
                            RaiseEvent Progress("Added: " & Trim(S.Ticker) & " to " & co.Title, I, 10)

                        End If
                    End If
                End If
            Next
            If intPriceCount > 0 Then
                RaiseEvent Progress("Saving figures for " & co.Title, I, 10)
                dbIndex.SavePriceFile(IndexCode(I))
            Else
                dbIndex.DeleteDB((IndexCode(I)))
            End If

        Next

        RaiseEvent Progress("Index rebuild complete", 10, 10)
        cSubs.NormalMouse()

        ' Finished is always raised with Cancelled set to False.
        RaiseEvent Finished(False)


    End Sub
End Class
