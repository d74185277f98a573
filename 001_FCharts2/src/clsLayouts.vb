''' <summary>
''' Keyed store of chart layouts. When not Registered, lookups use the key "DefaultSE" and additions
''' are stored under DefaultLayoutName(). Otherwise a layout is stored under its ID, or under its
''' Name when the ID is empty. Adding an existing key replaces the old entry, and looking up a
''' missing key returns a new clsLayout.
''' </summary>
Public Class clsLayouts
    Private colLayouts As New Collection

    Default Public ReadOnly Property Layout(ByVal ID As String) As clsLayout
        Get
            If Not Registered Then
                ID = "DefaultSE"
            End If
            If colLayouts.Contains(ID) Then
                Layout = colLayouts(ID)
            Else
                Layout = New clsLayout()
            End If
        End Get
    End Property

    Public Sub AddLayout(ByRef cLayout As clsLayout)
        Dim strName As String
        If Registered Then
            strName = cLayout.ID
            If strName = "" Then
                cLayout.ID = cLayout.Name
                strName = cLayout.ID
            End If
        Else
            strName = DefaultLayoutName()
            cLayout.ID = DefaultLayoutName()
        End If

        If colLayouts.Contains(strName) Then
            colLayouts.Remove(strName)
        End If
        colLayouts.Add(cLayout, strName)
    End Sub

End Class
