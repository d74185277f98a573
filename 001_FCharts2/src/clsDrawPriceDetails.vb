' Prints a one-line summary of the last visible record into the floating picture box through
' clsPicBox. It shows the ticker and title, sector, a shortened comment and the date. It then
' shows open, high, low and close coloured against the previous close, the change and percentage
' change, and volume. When Registered is set, it adds an ex-dividend notice and, with overlay 167
' active, a figure from the EMA crossing data. Pieces are printed in order, with ForeColor and
' FontBold changed between them, and errors are logged rather than raised.
Imports System.Drawing.Drawing2D
Imports LibLorbeto
Imports LibLorbeto.cColours
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals
Imports FCharts2.FCSubs
Imports FCharts2.modTechnicalStringTags
Imports FCharts2.modOverlayTypes
Imports FCharts2.modChartingConst
Public Class clsDrawPriceDetails

    Public Sub DisplayPriceDetails(ByRef picFloat As PictureBox, ByRef PriceData As clsPriceData, _
                                    ByRef chOpt As clsChartOptions, _
                                    ByRef chBorders As clsChartBorders, _
                                    cOverlays As clsOverlays)

        ' Nothing is printed when the visible range is empty or no close prices are loaded.
        If chOpt.NumberRecords = 0 Then Exit Sub
        If PriceData.Close Is Nothing Then Exit Sub
        Try
            Dim curDate As DateTime = PriceData.DateOfTrade(chOpt.LastRecord)
            Dim CurOpen As Double = PriceData.Open(chOpt.LastRecord)
            Dim CurClose As Double = PriceData.Close(chOpt.LastRecord)
            Dim CurHigh As Double = PriceData.High(chOpt.LastRecord)
            Dim CurLow As Double = PriceData.Low(chOpt.LastRecord)
            Dim CurVolume As Double = PriceData.Volume(chOpt.LastRecord)

            Dim PrevVolume As Double = 0
            Dim PrevClose As Double = 0

            ' Previous values exist only when the last visible record is not the first. Otherwise
            ' both stay 0, so the change equals the whole close and the non-negative prices all
            ' take the up colour.
            If chOpt.LastRecord > chOpt.FirstRecord Then
                PrevVolume = PriceData.Volume(chOpt.LastRecord - 1)
                PrevClose = PriceData.Close(chOpt.LastRecord - 1)
            End If

            Dim curCompany As clsCompany
            curCompany = cCo.CompanyByCode(PriceData.Ticker)

            Dim sDetail As String

            'now start to draw the key displayed at the top of the chart
            Dim FontSize As Single = cSettings.sGet("AxisFontSize", 7)
            Dim FontName As String = cSettings.sGet("AxisFontName", "Arial")
            Dim TitleFont As New Font(FontName, FontSize)
            ' The strip's height follows the configured font size, scaled by PicFloatMultiplier.
            picFloat.Height = CInt(FontSize * PicFloatMultiplier)
            Dim cPic As New clsPicBox(picFloat, Color.Transparent)
            cPic.Font = TitleFont


            If cSettings.sGet("BoldPriceDetails", False) Then
                cPic.FontBold = True
            Else
                cPic.FontBold = False
            End If

            Dim L As Integer

            cPic.CurrentY = 1
            cPic.ForeColor = ForegroundColour
            cPic.Print("[" & PriceData.Ticker & "] " & curCompany.Title, True)
            If curCompany.Sector <> "-" And
                    curCompany.Sector.Trim <> "" Then
                ' The sector field holds a code that is looked up through CompanyTitle, so the
                ' name shown is that of the matching record.
                cPic.Print(" (" & cCo.CompanyTitle(curCompany.Sector) & ")  ", True)
            End If
            Dim strComments As String = Trim(curCompany.Comments)
            ' A comment of "0" (once line breaks are removed), "-" or blank counts as none, and
            ' only an empty Print call is made.
            If Replace(strComments, vbCrLf, "") = "0" Or
                    strComments = "-" Or
                    strComments = "" Then
                cPic.Print()
            Else
                sDetail = "[Cmt: "
                Dim DisplayableComment As String
                ' Comments over 60 characters are cut to 60 plus " ...", then cut at the first
                ' line break. InStr is 1-based, so a break at position 20 keeps the first 19
                ' characters.
                If strComments.Length > 60 Then
                    DisplayableComment = strComments.Substring(0, 60) & " ..."
                Else
                    DisplayableComment = strComments
                End If
                L = InStr(DisplayableComment, vbCrLf)
                If L = 0 Then
                    sDetail &= DisplayableComment
                Else
                    sDetail &= Left(DisplayableComment, L - 1)
                End If
                sDetail &= "]"
                cPic.ForeColor = CommentsColour
                cPic.Print(sDetail, False)
            End If

            ' Assigning the Date to a String formats it with the current culture's date format.
            sDetail = curDate.Date
            cPic.ForeColor = ForegroundColour
            cPic.Print(sDetail, True)


            'Colour the values depending on whether they are an increase on the previous day or not
            cPic.Print("   O: ", True)
            'Note the PrevClose check - this covers for when the PriceData is only a single record (The final
            'Current new value) - in this case the previous close will not be valid (shows as 0) - but normally
            'it will be found to be > 0 and THUS the check will not break
            If CurOpen < PrevClose Then
                cPic.ForeColor = CandleDownColour
            Else
                cPic.ForeColor = CandleUpColour
            End If
            cPic.Print(MyRound(CurOpen), True)

            cPic.ForeColor = ForegroundColour
            cPic.Print("  H: ", True)
            If CurHigh < PrevClose Then
                cPic.ForeColor = CandleDownColour
            Else
                cPic.ForeColor = CandleUpColour
            End If
            cPic.Print(MyRound(CurHigh), True)

            cPic.ForeColor = ForegroundColour
            cPic.Print("  L: ", True)
            If CurLow < PrevClose Then
                cPic.ForeColor = CandleDownColour
            Else
                cPic.ForeColor = CandleUpColour
            End If
            cPic.Print(MyRound(CurLow), True)

            cPic.ForeColor = ForegroundColour
            cPic.Print("  C: ", True)
            If CurClose < PrevClose Then
                cPic.ForeColor = CandleDownColour
            Else
                cPic.ForeColor = CandleUpColour
            End If
            cPic.Print(MyRound(CurClose), True)

            cPic.ForeColor = ForegroundColour
            cPic.Print("   Chng: ", True)
            ' The "0.00%" format multiplies by 100, so a Percentage result of 0.0125 shows as
            ' 1.25%. The percentage is printed only when the close changed.
            Dim Change As Double = CurClose - PrevClose
            Dim PctChange As Double = cMath.Percentage(CurClose, PrevClose)

            If Change < 0 Then
                cPic.ForeColor = CandleDownColour
                cPic.Print(MyRound(Change), True)
            ElseIf Change > 0 Then
                cPic.ForeColor = CandleUpColour
                cPic.Print("+" & MyRound(Change), True)
            Else
                cPic.ForeColor = ForegroundColour
                cPic.Print("Unch.", True)
            End If

            If Change <> 0 Then cPic.Print(" (" & Format(PctChange, "0.00%") & ")  ", True)

            cPic.ForeColor = ForegroundColour
            cPic.Print("  Vol: ", True)

            Dim DivideVolume As Boolean = cSettings.sGet("DivideVolume", False)


            If CurVolume < PrevVolume Then
                cPic.ForeColor = CandleDownColour
            Else
                cPic.ForeColor = CandleUpColour
            End If
            ' With DivideVolume set, 2500 prints as 2.50m, 45 as 45k and 5 as 5000. Otherwise the
            ' volume is printed whole with group separators.
            If DivideVolume Then
                If CurVolume >= 1000 Then
                    cPic.Print(Format(CurVolume / 1000, "0.00") & "m", True)
                ElseIf CurVolume > 9 Then
                    cPic.Print(Format(CurVolume, "0") & "k", True)
                Else
                    cPic.Print(CStr(1000 * CurVolume), False)
                End If
            Else
                cPic.Print(Format(CurVolume, "0,000"), True)

            End If

            If Registered Then
                Dim mEx As Date

                ' If the first date is before the trade date, the second is used, even if it has
                ' also passed. If only the second is before it, the first is used; if neither is,
                ' the earlier one is used.
                If curCompany.ExDivDate < curDate Then
                    mEx = curCompany.ExDivDate2
                ElseIf curCompany.ExDivDate2 < curDate Then
                    mEx = curCompany.ExDivDate
                ElseIf curCompany.ExDivDate < curCompany.ExDivDate2 Then
                    mEx = curCompany.ExDivDate
                Else
                    mEx = curCompany.ExDivDate2
                End If

                ' A date equal to OLE Automation day 0 counts as no ex-div date. Days are counted
                ' from today, not from the trade date. One day or less shows TOMORROW in red, up
                ' to 60 days shows the count in purple (5 days gives "IN 5 DAY(S)"), later dates
                ' print plainly, today shows in red, and past dates show nothing.
                If mEx <> Date.FromOADate(0) Then
                    cPic.FontBold = True
                    If mEx > Now.Date Then
                        If mEx.ToOADate - Now.Date.ToOADate <= 1 Then
                            cPic.ForeColor = RedInk
                            cPic.Print(" ** EX-DIV TOMORROW **", True)
                        ElseIf mEx.ToOADate - Now.Date.ToOADate <= 60 Then
                            cPic.ForeColor = PurpleInk
                            cPic.Print(" ** EX-DIV IN " & Format(mEx.ToOADate - Now.Date.ToOADate, "0") & " DAY(S) **", True)
                        Else
                            cPic.ForeColor = ForegroundColour
                            cPic.Print(" EX-DIV: " & Format(mEx, "") & "  ", True)
                        End If
                    ElseIf mEx = Now.Date Then
                        cPic.ForeColor = RedInk
                        cPic.Print(" ** EX-DIV TODAY **", True)
                    End If
                    cPic.FontBold = False
                End If

                If cOverlays.IsActive(167) Then
                    cPic.ForeColor = ForegroundColour
                    ' Both EMAs are compared after MyRound, so differences below display precision
                    ' do not count. The crossing figure is printed only when it is nonzero.
                    If CDbl(MyRound(PriceData.EMA1(chOpt.LastRecord))) < CDbl(MyRound(PriceData.EMA2(chOpt.LastRecord))) Then
                        Dim PercentageCross As Double = PriceData.M_EMA1CrossEMA2(chOpt.LastRecord)
                        If PercentageCross <> 0 Then
                            cPic.Print("  For MA1>MA2: ", False)
                            cPic.ForeColor = BlueInk
                            cPic.Print(MyRound(PercentageCross) & " ", False)
                        End If
                    End If
                End If
            End If

            cPic.ForeColor = ForegroundColour



            cPic.ForeColor = ForegroundColour

        Catch ex As Exception
            ' The error is logged, and the strip keeps whatever was printed before it.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


End Class
