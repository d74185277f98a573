''' <summary>
''' Starts at 0, so an unset variable reads as SameDayTypical.
''' </summary>
Public Enum ePrice
  SameDayTypical = 0
  SameDayClose = 1
  NextDayOpen = 2
  NextDayTypical = 3
  Custom = 4 'Custom transaction price
End Enum
