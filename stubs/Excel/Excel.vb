' Stand-in for Microsoft Excel ("Excel.Application"), which the intraday collector's Excel feed
' reaches through COM late binding (frmIntradayCollect.vb, frmIntraday.DDEAndExcel.vb). Excel and COM are not
' to be had here. Compiled into FCharts2 (FCharts2.vbproj: <Compile Include="..\..\stubs\Excel\*.vb" />).
' Only the members the collector calls: Application, Workbooks (Count, item, Name), Worksheets
' (Count, item, Name, Calculate, Range(...).Value), Visible and Quit. The "running" Excel is the one
' started with the CSV file named in the environment variable EXCEL_FEED_FILE open: its one sheet
' (named after the file, as Excel names a CSV's sheet) reads its cells from that file, and
' Calculate reads the file again, so rows appended to it are seen.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application

        Private Shared RunningExcel As Application

        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Sub Quit()
            Workbooks.List.Clear()
            If RunningExcel Is Me Then RunningExcel = Nothing
        End Sub

        ''' <summary>
        ''' The Excel the user has running: none while EXCEL_FEED_FILE names no file.
        ''' </summary>
        Friend Shared Function Running() As Application
            Dim FeedFile As String = Environment.GetEnvironmentVariable("EXCEL_FEED_FILE")
            If String.IsNullOrEmpty(FeedFile) Then Return Nothing
            If RunningExcel Is Nothing Then
                RunningExcel = New Application With {.Visible = True}
                RunningExcel.Workbooks.List.Add(New Workbook(FeedFile))
            End If
            Return RunningExcel
        End Function
    End Class

    Public Class Workbooks
        Friend ReadOnly List As New List(Of Workbook)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' Excel's collections count from 1.
        Default Public ReadOnly Property Item(Index As Integer) As Workbook
            Get
                Return List(Index - 1)
            End Get
        End Property
    End Class

    Public Class Workbook
        Public ReadOnly Property Name As String
        Public ReadOnly Property Worksheets As New Worksheets

        Friend Sub New(FileName As String)
            Name = Path.GetFileName(FileName)
            Worksheets.List.Add(New Worksheet(FileName))
        End Sub
    End Class

    Public Class Worksheets
        Friend ReadOnly List As New List(Of Worksheet)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Worksheet
            Get
                Return List(Index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly FileName As String
        Private Rows As New List(Of String())

        Public ReadOnly Property Name As String

        Friend Sub New(FileName As String)
            Me.FileName = FileName
            Name = Path.GetFileNameWithoutExtension(FileName)
            Calculate()
        End Sub

        Public Sub Calculate()
            Rows = File.ReadAllLines(FileName).Select(Function(Line) Line.Replace("""", "").Split(","c)).ToList
        End Sub

        ''' <summary>
        ''' One cell by its address, e.g. "B12".
        ''' </summary>
        Public Function Range(Address As String) As Range
            Dim Col As Integer = 0
            Dim i As Integer = 0
            While i < Address.Length AndAlso Char.IsLetter(Address(i))
                Col = Col * 26 + Asc(Char.ToUpperInvariant(Address(i))) - Asc("A") + 1
                i += 1
            End While
            Dim Row As Integer = Integer.Parse(Address.Substring(i), CultureInfo.InvariantCulture)
            Dim Text As String = ""
            If Row <= Rows.Count AndAlso Col <= Rows(Row - 1).Length Then Text = Rows(Row - 1)(Col - 1).Trim
            Return New Range(Text)
        End Function
    End Class

    Public Class Range
        ''' <summary>
        ''' As Excel reads a CSV: a number is a Double, an empty cell Nothing, anything else its text.
        ''' </summary>
        Public ReadOnly Property Value As Object

        Friend Sub New(Text As String)
            Dim d As Double
            If Text = "" Then
                Value = Nothing
            ElseIf Double.TryParse(Text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                Value = d
            Else
                Value = Text
            End If
        End Sub
    End Class

End Namespace
