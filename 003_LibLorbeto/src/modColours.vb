Namespace cColours
    ''' <summary>
    ''' The named colours the programs draw with. GreyNN is NN percent of the way from white to black.
    ''' </summary>
    Public Module modColours
        Public ReadOnly RedInk As Color = Color.Red
        Public ReadOnly DarkGreenInk As Color = Color.DarkGreen
        Public ReadOnly BlueInk As Color = Color.Blue
        Public ReadOnly DarkRedInk As Color = Color.DarkRed
        Public ReadOnly BlackInk As Color = Color.Black
        Public ReadOnly PurpleInk As Color = Color.Purple
        Public ReadOnly GreenInk As Color = Color.Green
        Public ReadOnly WhiteInk As Color = Color.White
        Public ReadOnly OrangeInk As Color = Color.Orange
        Public ReadOnly BrownInk As Color = Color.Brown
        Public ReadOnly LightBlueInk As Color = Color.LightBlue
        Public ReadOnly PinkInk As Color = Color.Pink
        Public ReadOnly GreyInk As Color = Color.Gray
        Public ReadOnly YellowInk As Color = Color.Yellow
        Public ReadOnly PaleGreyInk As Color = Color.FromArgb(224, 224, 224)
        Public ReadOnly LightGreyInk As Color = Color.LightGray
        Public ReadOnly Grey90 As Color = Color.FromArgb(26, 26, 26)
        Public ReadOnly Grey70 As Color = Color.FromArgb(77, 77, 77)
        Public ReadOnly Grey50 As Color = Color.FromArgb(128, 128, 128)
        Public ReadOnly Grey15 As Color = Color.FromArgb(217, 217, 217)
        Public ReadOnly Grey10 As Color = Color.FromArgb(230, 230, 230)
        Public ReadOnly FaintRed As Color = Color.FromArgb(255, 230, 230)
        Public ReadOnly FaintGreen As Color = Color.FromArgb(230, 255, 230)

        ''' <summary>Moves a colour Amount steps away from its own brightness: dark colours get lighter, light ones darker.</summary>
        Public Function DimOrBrighten(C As Color, Amount As Integer) As Color
            If C.GetBrightness < 0.5 Then Amount = -Amount
            Return Color.FromArgb(C.A, Shift(C.R, Amount), Shift(C.G, Amount), Shift(C.B, Amount))
        End Function

        Private Function Shift(Value As Byte, Amount As Integer) As Integer
            Return Math.Max(0, Math.Min(255, Value - Amount))
        End Function

        ''' <summary>Black or white, whichever reads better on C.</summary>
        Public Function MakeContrast(C As Color) As Color
            If C.GetBrightness < 0.5 Then Return Color.White
            Return Color.Black
        End Function
    End Module
End Namespace
