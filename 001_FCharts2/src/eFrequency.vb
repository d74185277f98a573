''' <summary>
''' End-of-day IDs run up to MaxEod (9) and intraday IDs from 10 to 20. A value above MaxEod
''' therefore means intraday.
''' </summary>
Public Enum eFrequency
  pSWITCH = 0    'Switch between day and week on position ruler
  pDAY = 1       'Daily data
  pWEEK = 2      'Data points are weeks
  pMONTH = 3     'Data points are months
  pYEAR = 4      'Data points are years
  MaxEod = 9     'Last EOD ID
  pONEMIN = 10   'Intraday data ids
  pTWOMIN = 11
  pTHREEMIN = 12
  pFIVEMIN = 13
  pTENMIN = 14
  pFIFTEENMIN = 15
  pTHIRTYMIN = 16
  pONEHOUR = 17
  pTWOHOUR = 18
  pTWELVEHOUR = 19
  pRAWDATA = 20
  MaxIntraday = 21
End Enum
