''' <summary>
''' Shows an SJList with a header and a few rows, sorted on the price column, and a StatusWindow
''' that prints a line.
''' </summary>
Public Class frmExample

    Public Shared Sub Main()
        Application.Run(New frmExample)
    End Sub

    Private Sub frmExample_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstShares.SetHeader({"Code", "Name", "Price"})
        For Each S As String() In {New String() {"BHP", "BHP Group", "45.10"},
                                   New String() {"CBA", "Commonwealth Bank", "112.35"},
                                   New String() {"WES", "Wesfarmers", "58.02"},
                                   New String() {"ANZ", "ANZ Group", "27.80"}}
            Dim Row As New clsRow(New clsCell(S(0)), S(0))
            Row.AddCell(S(1))
            Row.AddCell(S(2))
            lstShares.AddRow(Row)
        Next
        lstShares.SetupSort(2, SortOrder.Ascending)
        lstShares.RecalcHeader()
        lstShares.DrawGrid()
    End Sub

    ' Printed once the window has its size: a resize of the StatusWindow starts a blank page.
    Private Sub frmExample_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        swStatus.Print(lstShares.Count() & " shares, sorted by price; lowest " & lstShares.Row(0).Key)
    End Sub

End Class
