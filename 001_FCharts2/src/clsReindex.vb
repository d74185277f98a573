' Rewrites the stored price files for one ticker or for the whole company list. Each company's two
' price stores are loaded and saved back. The company's last close and date are refreshed from the
' final record of the first store. Progress events report each company, and the company list is
' marked dirty.
Imports LibLorbeto.Globals

Public Class clsReindex

    Public Event Progress(ByVal ProgressString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    ''' <summary>
    ''' An empty Ticker means every company; a ticker not found in the list does nothing.
    ''' </summary>
    Sub Reindex(Optional ByVal Ticker As String = "")
        Dim Key As String, C As clsCompany
        Dim LongDB As clsIntradayDB = New clsIntradayDB
        Dim ShortDB As clsEODDB = New clsEODDB
        Dim Count As Integer, TotalCount As Integer

        If Ticker <> "" Then
            'Update a single stock
            C = cCO(Ticker)

            If C Is Nothing = False Then
                RaiseEvent Progress("Reindexing " & C.Title, 0, 1)

                If ShortDB.LoadPriceFile(C.Ticker) Then
                    ShortDB.SavePriceFile()
                    ' With no records, the last close becomes 0 and the last date becomes the OLE
                    ' Automation base date.
                    If ShortDB.Count > 0 Then
                        C.LastClose = ShortDB.PriceByIndex(ShortDB.Count - 1).Close
                        C.LastDate = ShortDB.PriceByIndex(ShortDB.Count - 1).DateOfTrade
                    Else
                        C.LastClose = 0
                        C.LastDate = Date.FromOADate(0)
                    End If
                    cCO.Dirty = True
                End If

                If LongDB.LoadPriceFile(C.Ticker) Then
                    LongDB.SavePriceFile()
                End If
            End If
        Else
            Count = 0
            TotalCount = cCO.Count
            For Each C In cCO
                Count = Count + 1
                ' Both stores are reused across companies and cleared before each load.
                LongDB.Clear()
                ShortDB.Clear()

                RaiseEvent Progress("Reindexing " & C.Ticker, Count, TotalCount)

                If ShortDB.LoadPriceFile(C.Ticker) Then
                    ShortDB.SavePriceFile()
                    If ShortDB.Count > 0 Then
                        C.LastClose = ShortDB.PriceByIndex(ShortDB.Count - 1).Close
                        C.LastDate = ShortDB.PriceByIndex(ShortDB.Count - 1).DateOfTrade
                    Else
                        C.LastClose = 0
                        C.LastDate = Date.FromOADate(0)
                    End If
                End If

                If LongDB.LoadPriceFile(C.Ticker) Then
                    LongDB.SavePriceFile()
                End If
            Next C

            ' In the full run the list is marked dirty even if no file loaded, whereas the
            ' single-ticker run marks it only after a successful load.
            cCO.Dirty = True
        End If
    End Sub
End Class
