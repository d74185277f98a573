' Keeps the set of active chart overlays in a keyed VB Collection, so each overlay key can be
' present at most once. A plain overlay's key is its type number, and a UDI overlay's key is the
' type number, "_" and its ID. A second collection, colUDIKeys, mirrors the IDs of active UDI
' overlays, and the UDI toggle, activate and deactivate methods update both collections together.
' The set is saved as an <Overlays> block built from each item's own fragment. It is rebuilt from
' XML by clearing it, then passing each parsed entry to ActivateUDI or ActivateOverlay.
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports LibLorbeto.XMLClasses

Public Class clsOverlays
    Implements IEnumerable

#Region "Variables"

    ''' <summary>
    ''' A 1-based Collection of clsOverlaySettings; Contains on the key is how every method detects
    ''' an overlay that is already active.
    ''' </summary>
    Private Overlays As New Collection
    ''' <summary>
    ''' Each UDI ID is stored under itself as key, so Contains(ID) and Remove(ID) can find it
    ''' directly.
    ''' </summary>
    Private colUDIKeys As New Collection

#End Region

#Region "Properties"

    Public Sub Clear()

        ' A total wipe empties both the overlay collection and the UDI ID collection.
        ClearAllOverlays(True)
    End Sub

    ''' <summary>
    ''' This collection holds the UDIs id's of the 
    ''' UDI chart overlays that are active
    ''' </summary>
    ''' <value>The indexed UDI_ID</value>
    Public ReadOnly Property UDIKeys As Collection
        Get
            Return colUDIKeys
        End Get
    End Property

    ''' <summary>
    ''' The Collection Item
    ''' </summary>
    Public Property Overlay(Index As Integer) As clsOverlaySettings
        Set(value As clsOverlaySettings)
            ' The index is 1-based. The old item is removed and the new one is inserted at the same
            ' place under the key ToggleOverlay would build, so the net effect is a replacement.
            Dim OverlayKey As String = CStr(CInt(value.OverlayType))
            If Len(value.ID) > 0 Then OverlayKey = OverlayKey & "_" & value.ID
            Overlays.Remove(Index)
            ' When the replaced item was the last one, Index exceeds the count after removal, so
            ' the item is appended. For example, replacing item 3 of 3 leaves a count of 2, and 3
            ' > 2 appends. This setter does not update colUDIKeys.
            If Index > Overlays.Count Then Overlays.Add(value, OverlayKey) Else Overlays.Add(value, OverlayKey, Index)
        End Set
        Get
            ' Index is 1-based, as for any VB Collection; an index outside 1..Count raises an
            ' error from Collection.
            Return Overlays.Item(Index)
        End Get
    End Property

#End Region

#Region "Public Methods"


    '---------------------------------Toggle-----------------------------------'

    Public Sub ToggleOverlay(OverlayType As eOverlays, Optional ID As String = "")
        Dim cNewItem As clsOverlaySettings
        ' For type value 7 and ID "X1" the key becomes "7_X1"; with no ID it is just "7".
        Dim OverlayKey As String = CStr(CInt(OverlayType))

        '  Create a key from the type and ID 
        If ID.Length > 0 Then OverlayKey = OverlayKey & "_" & ID

        '  Check if a key exists (and can return value) in the collection
        If Overlays.Contains(OverlayKey) Then
            '       The overlay is in the collection delete it
            Overlays.Remove(OverlayKey)
            ' Removing a UDI overlay also drops its ID, so UDIIsActive and AnyUDIActive stay in
            ' step with the overlay collection.
            If OverlayType = eOverlays.UDIOVERLAY Then
                If colUDIKeys.Contains(ID) Then
                    colUDIKeys.Remove(ID)
                End If
            End If
        Else
            '       Add it to the collection
            cNewItem = New clsOverlaySettings
            cNewItem.OverlayType = OverlayType
            cNewItem.ID = ID

            '       All overlays added once 
            Overlays.Add(cNewItem, OverlayKey)
            If OverlayType = eOverlays.UDIOVERLAY Then
                ' Collection.Add raises an error on a duplicate key, hence the Contains check
                ' first.
                If Not colUDIKeys.Contains(ID) Then colUDIKeys.Add(ID, ID)
            End If
        End If

    End Sub

    '---------------------------------Activate UDI---------------------------------'

    ''' <summary>
    ''' This used when creating from XML
    ''' It doesn't use the Toggle Code because it doesn't 
    ''' Add UDI details
    ''' </summary>
    Private Sub ActivateUDI(ByRef cNewItem As clsOverlaySettings)


        ' Removing the ID and adding it again leaves exactly one entry, placed at the end of
        ' colUDIKeys; the overlay collection is not touched.
        If colUDIKeys.Contains(cNewItem.ID) Then colUDIKeys.Remove(cNewItem.ID)
        colUDIKeys.Add(cNewItem.ID, cNewItem.ID)

    End Sub


    '---------------------------------Activate UDI---------------------------------'

    ''' <summary>
    ''' This method is called with the ID of a UDI data
    ''' series. The UDI data provider determines which series
    ''' will be plotted so what we plot here on instruction from the 
    ''' data provider is a dynamic line.
    ''' </summary>
    Public Sub ActivateUDI(ID As String)
        Dim strOverlayKey As String
        Dim NewSetting As clsOverlaySettings

        ' UDIKey builds the same "type_ID" key that ToggleOverlay uses, so overlays added by
        ' either method are found by the other.
        strOverlayKey = UDIKey(ID)

        NewSetting = New clsOverlaySettings
        NewSetting.OverlayType = eOverlays.UDIOVERLAY
        NewSetting.ID = ID

        ' If the key is already present nothing changes, so repeated activation of the same ID is
        ' harmless.
        If Not Overlays.Contains(strOverlayKey) Then
            Overlays.Add(NewSetting, strOverlayKey)
            If Not colUDIKeys.Contains(ID) Then colUDIKeys.Add(ID, ID)
        End If

    End Sub

    '------------------------------------Activate Overlay----------------------------'

    ''' <summary>
    ''' Multi string IDs removed
    ''' </summary>
    Public Sub ActivateOverlay(OverlayType As Integer, Optional ForceMulti As Boolean = False)
        Dim overlayKey As String
        Dim NewSetting As New clsOverlaySettings

        '----- string for key
        overlayKey = CStr(OverlayType)


        NewSetting.OverlayType = CType(OverlayType, eOverlays)

        ' The key is the bare type number, so a type already active is left as it is rather than
        ' duplicated.
        If Not Overlays.Contains(overlayKey) Then Overlays.Add(NewSetting, overlayKey)

    End Sub


    '---------------------------------Deactivate UDI-----------------------------------'

    Public Sub DeactivateUDI(ID As String)
        Dim strOverlayKey As String

        strOverlayKey = UDIKey(ID)

        If Overlays.Contains(strOverlayKey) Then
            Overlays.Remove(strOverlayKey)
            If colUDIKeys.Contains(ID) Then colUDIKeys.Remove(ID)
        End If

    End Sub

    '--------------------------------Deactivate Overlay-----------------------------'

    Public Sub DeactivateOverlay(OverlayType As Integer)
        Dim strOverlayKey As String

        strOverlayKey = CStr(OverlayType)
        ' Only bare type keys match here, so UDI overlays stored with an ID are not removed, and
        ' colUDIKeys is not touched.
        If Overlays.Contains(strOverlayKey) Then Overlays.Remove(strOverlayKey)
    End Sub

    '--------------------------------Is Active--------------------------------------------'

    Public Function IsActive(OverlayType As Integer) As Boolean
        Dim strOverlayKey As String

        strOverlayKey = CStr(OverlayType)
        ' UDI overlays stored with a non-empty ID have a "type_ID" key and are not found by this
        ' check; UDIIsActive covers them.
        If Overlays.Contains(strOverlayKey) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function AnyUDIActive() As Boolean
        ' The answer comes from colUDIKeys, not from the overlay collection.
        If (colUDIKeys.Count > 0) Then Return True
        Return False
    End Function

    '--------------------------------UDI is Active--------------------------------------------'

    ''' <summary>
    ''' With the UDI switched on, each data series updated must be
    ''' called to see if we should use it.
    ''' </summary>
    Public Function UDIIsActive(ID As String) As Boolean
        Dim Name As String

        Name = UDIKey(ID)
        ' Only colUDIKeys is consulted, using the bare ID.
        If colUDIKeys.Contains(ID) Then Return True
        Return False
    End Function

#End Region

#Region "Private Functions"

    '--------------------------------Clear All Overlays -----------------------------------'

    Public Sub ClearAllOverlays(TotalWipe As Boolean)
        Dim i As Integer

        ' UDI IDs are dropped on both a total and a partial wipe.
        colUDIKeys.Clear()
        If TotalWipe Then
            Overlays.Clear()
        Else
            ' Walking backwards means each removal shifts only items that have already been
            ' visited.
            For i = Overlays.Count To 1 Step -1
                ' A partial wipe keeps overlays whose type value is 100 or less. A type 150 is
                ' removed, while a type 20 stays.
                If CType(Overlays.Item(i), clsOverlaySettings).OverlayType > 100 Then Overlays.Remove(i)
            Next

        End If


    End Sub

    '---------------------------------- GetOverlayName------------------------------------'

    Public Function GetOverlayName(Index As eOverlays) As String
        Dim s As String = ""
        Select Case Index
            ' Type values of zero or below, and any type not named in either Select, give an empty
            ' name.
            Case Is <= 0
                s = ""
            Case eOverlays.EMA1OVERLAY
                s = "EMA1"
            Case eOverlays.EMA2OVERLAY
                s = "EMA2"
            Case eOverlays.EMA3OVERLAY
                s = "EMA3"
            Case eOverlays.RSIOVERLAY
                ' The RSI label follows the "UseCalculatedRSI" setting, which is read with False
                ' as its default.
                If cSettings.sGet("UseCalculatedRSI", False) = True Then
                    s = "RSI (Calculated)"
                Else
                    s = "RSI (Averaged)"
                End If
            Case eOverlays.SMA1OVERLAY
                s = "SMA1"
            Case eOverlays.SMA2OVERLAY
                s = "SMA2"
            Case eOverlays.SMA3OVERLAY
                s = "SMA3"
            Case eOverlays.UDIOVERLAY
                s = "UDI"
        End Select
        ' These names are assigned only when FCVar.Registered is True; otherwise the types named
        ' here keep whatever the first Select gave them.
        If FCVar.Registered = True Then
            Select Case Index
                Case eOverlays.HILOOVERLAY
                    s = "Hi-Lo EMA"
                Case eOverlays.BOLLOVERLAY
                    s = "Bollinger Bands"
                Case eOverlays.SWINGOVERLAY
                    s = "Gann Swing Overlay"
                Case eOverlays.MMAOVERLAY
                    s = "Guppy MMA"
                Case eOverlays.OBVOVERLAY
                    s = "On Balance Volume"
                Case eOverlays.SAROVERLAY
                    s = "Parabolic SAR"
                Case eOverlays.OBVWITHMA
                    s = "On Balance Volume with EMA"
                Case eOverlays.LSQROVERLAY
                    s = "Least Squares Regression"
                Case eOverlays.BAND1OVERLAY
                    s = "Trading Bands 1"
                Case eOverlays.BAND2OVERLAY
                    s = "Trading Bands 2"
                Case eOverlays.BAND3OVERLAY
                    s = "Trading Bands 3"
                Case eOverlays.ATROverlay
                    s = "Average True Range"
                Case eOverlays.ADOverlay
                    s = "Accumulation/Distribution"
                Case eOverlays.DarvasOverlay
                    s = "Darvas Boxes"
                Case eOverlays.CVOLOVERLAY
                    s = "Close/Volume vector"
                Case eOverlays.RVOLOVERLAY
                    s = "RVOL"
                Case eOverlays.MAGUESSOVERLAY
                    s = "EMA Crossover"
                Case eOverlays.CCIOVERLAY
                    s = "Commodity Channel Index"
            End Select
        End If
        Return s
    End Function

    '---------------------------------- Toggle UDI------------------------------------'

    Public Sub ToggleUDI(ID As String)
        ToggleOverlay(eOverlays.UDIOVERLAY, ID)
    End Sub

#End Region

#Region "XML"

    Public Function DataAsXML() As String
        Dim Results As New System.Text.StringBuilder

        Dim line As String
        Dim cSetting As clsOverlaySettings
        Results.AppendLine(vbTab & vbTab & "<Overlays>")
        ' For Each over a Collection yields the items in their stored order, so the XML keeps the
        ' order of activation.
        For Each cSetting In Overlays
            Results.AppendLine(cSetting.DataAsXML)
        Next
        Results.Append(vbTab & vbTab & "</Overlays>")
        DataAsXML = Results.ToString


    End Function

    Public Function CreateFromXML(XMLData As String) As Boolean
        Dim Result As Boolean = False

        Try
            ' Class Variables

            Clear()

            Dim Temp(1) As String
            Dim i As Integer
            Dim cSetting As clsOverlaySettings


            cXML.ExtractXMLArray(XMLData, "<Overlays>", "</Overlays>", "</Overlay>", Temp)

            For i = 0 To Temp.Length - 1
                ' Only pieces containing an <Overlay> tag, matched case-insensitively, are parsed;
                ' other pieces are skipped.
                If InStr(1, Temp(i), "<Overlay>", CompareMethod.Text) > 0 Then
                    cSetting = New clsOverlaySettings
                    cSetting.CreateFromXML(Temp(i))
                    ' UDI entries go through ActivateUDI so colUDIKeys is rebuilt as well, and all
                    ' other entries get bare type keys from ActivateOverlay.
                    If cSetting.OverlayType = eOverlays.UDIOVERLAY Then
                        ActivateUDI(cSetting.ID)
                    Else
                        ActivateOverlay(CInt(cSetting.OverlayType))
                    End If
                End If
            Next
            Temp = Nothing

            Result = True

        Catch exc As Exception
            ' On an exception the error is logged and False is returned; Clear has already run, so
            ' only the entries added before the failure remain.
            cLog.AddAction(exc, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result
    End Function


    Private Function UDIKey(ID As String) As String
        Dim s As String

        s = CStr(eOverlays.UDIOVERLAY) & "_" & ID
        Return s
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' The enumerator comes straight from the overlay Collection, so each item it yields is a
        ' clsOverlaySettings.
        Return Overlays.GetEnumerator
    End Function
#End Region

End Class
