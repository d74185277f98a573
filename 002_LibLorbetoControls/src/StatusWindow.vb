' Logs text by painting each printed line into a bitmap that serves as the Pic picture box's
' background image. Print first makes sure the bitmap matches the box size, then draws at LocY and
' advances by RowHeight. Once LocY reaches the bottom it wraps to the top and overwrites older
' rows instead of scrolling. The Font, ForeColor and BackColor setters keep RowHeight and both
' brushes in step with the base properties.
Imports System
Public Class StatusWindow
    ''' <summary>
    ''' Top of the next row in pixels; as an Integer it rounds each advance, e.g. a RowHeight of
    ''' 17.6 moves it from 0 to 18.
    ''' </summary>
    Dim LocY As Integer = 0
    Dim RowHeight As Single
    Dim RowsVisible As Integer
    Dim TextBrush As SolidBrush = New SolidBrush(SystemColors.WindowText)
    Dim BGBrush As SolidBrush = New SolidBrush(SystemColors.Window)
    ''' <summary>
    ''' Keeps the Resize handler from building a bitmap before the constructor has set font and
    ''' colours.
    ''' </summary>
    Dim Initfinished As Boolean = False
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Font = New Font("Segoe UI", 9)
        ForeColor = SystemColors.WindowText
        BackColor = SystemColors.Window
        RowHeight = Font.GetHeight + 2
        Initfinished = True
    End Sub

    Public Overloads Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
            ' Print fills rows with this brush, so a colour change only affects rows printed
            ' afterwards.
            BGBrush = New SolidBrush(value)
        End Set
    End Property

    Public Overloads Property ForeColor As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(value As Color)
            MyBase.ForeColor = value
            TextBrush = New SolidBrush(value)
        End Set
    End Property

    Public Overloads Property Font As Font
        Get
            Return MyBase.Font
        End Get
        Set(value As Font)
            MyBase.Font = value
            ' Row height is the font height plus 2 pixels of spacing, and it drives both the row
            ' advance and RowsVisible.
            RowHeight = Font.GetHeight + 2
        End Set
    End Property

    Public Sub Print(ByVal strText As String)
        ' Any drawing failure is ignored, and it leaves LocY unchanged.
        Try
            CreateBackgroundIfNeeded()
            ' Wraps to the top once the next row would start at or below the bottom edge.
            If LocY >= Pic.ClientSize.Height Then
                LocY = 0
            End If
            Dim iGraphics As Graphics = Graphics.FromImage(Pic.BackgroundImage)
            ' Blanks two rows' height, so the row being written and the stale row beneath it are
            ' cleared, leaving a gap before older text.
            iGraphics.FillRectangle(BGBrush, 0, LocY, Pic.BackgroundImage.Width, RowHeight * 2)
            iGraphics.DrawString(strText, Font, TextBrush, 2, LocY)
            iGraphics.Dispose()
            LocY += RowHeight
            Pic.Refresh()
        Catch ex As Exception
            'nothing to do
        End Try
    End Sub

    Public Sub clear()
        ' Only resets the write position; earlier text stays on the bitmap until it is
        ' overwritten.
        LocY = 0
    End Sub

    Private Sub PictureBox1_Resize(sender As Object, e As EventArgs) Handles Pic.Resize
        If Initfinished Then
            CreateBackgroundIfNeeded()
        End If
    End Sub

    Private Sub CreateBackgroundIfNeeded()
        Try
            Dim CreateImage As Boolean = False
            If Pic.BackgroundImage Is Nothing Then
                CreateImage = True
            ElseIf Pic.BackgroundImage.Width <> Pic.ClientSize.Width Then
                CreateImage = True
            ElseIf Pic.BackgroundImage.Height <> Pic.ClientSize.Height Then
                CreateImage = True
            End If
            If CreateImage Then
                Dim OldImage As Image = Pic.BackgroundImage
                Pic.BackgroundImage = New Bitmap(Pic.ClientSize.Width, Pic.ClientSize.Height)
                ' The old image is disposed only after the new one is assigned, so the box never
                ' holds a disposed image.
                If OldImage IsNot Nothing Then OldImage.Dispose()
            End If
            ' The division result is rounded into an Integer, e.g. 100 / 17.6 gives 6.
            RowsVisible = Pic.BackgroundImage.Height / RowHeight
        Catch ex As Exception
            ' A zero client size makes the Bitmap constructor throw, so the code falls back to a
            ' 50 by 50 bitmap.
            If Pic.BackgroundImage IsNot Nothing Then Pic.BackgroundImage.Dispose()
            Pic.BackgroundImage = New Bitmap(50, 50)
        End Try
    End Sub

    Private Sub Pic_Click(sender As Object, e As EventArgs) Handles Pic.Click

    End Sub
End Class
