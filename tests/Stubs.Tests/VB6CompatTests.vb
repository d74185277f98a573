Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class VB6CompatTests

    ' Built the way the upgraded designers build their control arrays.
    Private Class ArrayForm
        Inherits Form
        Private components As New System.ComponentModel.Container
        Public WithEvents chkDay As New CheckBoxArray(components)
        Public LastIndex As Integer = -1

        Public Sub New()
            CType(chkDay, System.ComponentModel.ISupportInitialize).BeginInit()
            For i As Short = 0 To 2
                Dim c As New CheckBox
                chkDay.SetIndex(c, i)
                c.CheckState = CheckState.Checked ' the designer's settings raise nothing
                Controls.Add(c)
            Next
            CType(chkDay, System.ComponentModel.ISupportInitialize).EndInit()
        End Sub

        Private Sub chkDay_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDay.CheckStateChanged
            LastIndex = chkDay.GetIndex(sender)
        End Sub
    End Class

    <Fact>
    Public Sub CheckBoxArrayRaisesCheckStateChangedWithTheMembersIndex()
        Using f As New ArrayForm
            Assert.Equal(-1, f.LastIndex)
            f.chkDay(2).CheckState = CheckState.Unchecked
            Assert.Equal(2, f.LastIndex)
            f.chkDay(1).CheckState = CheckState.Unchecked
            Assert.Equal(1, f.LastIndex)
        End Using
    End Sub

End Class
