''' <summary>
''' Chart spans: 1–16 are end-of-day periods and 20–30 are intraday days or price counts, with
''' MaxEOD and MaxIntraday marking the top of each group.
''' </summary>
Public Enum eSpan
  OneMonth = 1
  TwoMonths = 2
  ThreeMonths = 3
  FourMonths = 4
  FiveMonths = 5
  SixMonths = 6
  NineMonths = 7
  TenMonths = 8
  OneYear = 9
  EighteenMonths = 10
  TwoYears = 11
  ThreeYears = 12
  FiveYears = 13
  SevenYears = 14
  TenYears = 15
  AllData = 16
  MaxEOD = 19
  OneDay = 20
  TwoDays = 21
  ThreeDays = 22
  OneWeek = 23
  FiftyPrices = 24
  HundredPrices = 25
  TwoFiftyPrices = 26
  FiveHundredPrices = 27
  SevenFiftyPrices = 28
  TwelveHundredPrices = 29
  AllIntraday = 30
  MaxIntraday = 31
End Enum
