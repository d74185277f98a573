' Stand-in for Microsoft.VisualBasic.Compatibility.VB6's control arrays (BaseControlArray and the
' typed arrays the upgraded forms use). The real library is only a compile-time reference assembly
' and Mono lacks it. Only the members FCharts2 calls: New(container), SetIndex, GetIndex, the
' indexer and the member events, raised with the member as sender once the designer has finished.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public MustInherit Class BaseControlArray(Of T As Control)
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Controls As New Dictionary(Of Short, T)
        ' Events set off by the designer's property settings stay inside, as with the real arrays.
        Private m_Initializing As Boolean

        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Dim Ctl As T = Nothing
                m_Controls.TryGetValue(Index, Ctl)
                Return Ctl
            End Get
        End Property

        Public Sub SetIndex(ByVal Ctl As T, ByVal Index As Short)
            m_Controls(Index) = Ctl
            AddHandler Ctl.Click, Sub(s, e) If Not m_Initializing Then RaiseEvent Click(s, e)
            HookUpEvents(Ctl)
        End Sub

        Public Function GetIndex(ByVal Ctl As T) As Short
            For Each Pair In m_Controls
                If Pair.Value Is Ctl Then Return Pair.Key
            Next
            Return -1
        End Function

        ' Hands each member event on to the array's event of the same name.
        Protected Overridable Sub HookUpEvents(ByVal Ctl As T)
        End Sub

        Protected ReadOnly Property Initializing As Boolean
            Get
                Return m_Initializing
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Initializing = False
        End Sub
    End Class

    Public Class TextBoxArray
        Inherits BaseControlArray(Of TextBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class GroupBoxArray
        Inherits BaseControlArray(Of GroupBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class ButtonArray
        Inherits BaseControlArray(Of Button)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    Public Class RadioButtonArray
        Inherits BaseControlArray(Of RadioButton)

        Public Event CheckedChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal Ctl As RadioButton)
            AddHandler Ctl.CheckedChanged, Sub(s, e) If Not Initializing Then RaiseEvent CheckedChanged(s, e)
        End Sub
    End Class

    Public Class CheckBoxArray
        Inherits BaseControlArray(Of CheckBox)

        Public Event CheckStateChanged As EventHandler

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Protected Overrides Sub HookUpEvents(ByVal Ctl As CheckBox)
            AddHandler Ctl.CheckStateChanged, Sub(s, e) If Not Initializing Then RaiseEvent CheckStateChanged(s, e)
        End Sub
    End Class

End Namespace
