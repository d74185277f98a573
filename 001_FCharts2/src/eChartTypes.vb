''' <summary>
''' Identifiers for each chart or indicator kind. The values are sparse, with gaps such as 15–16,
''' 30–34 and 36–40, so they cannot be treated as contiguous or used as dense array indexes.
''' </summary>
Public Enum eChartTypes
  OHLCType = 1                                'This line MUST have the value of 1
  LineType = 2
  MACDType = 3
  RSIType = 4
  VolType = 5
  MOMType = 6
  GANNType = 7                                'elliot wave 2nd level
  HLCType = 8
  STOType = 9
  GANNNoTextType = 10                         'elliot wave top level
  OBVType = 11
  HeikinAshiType = 12
  CandleType = 13
  HollowCandleType = 14
  ExternalPFType = 17
  MOM3WayType = 18
  PercentRType = 19
  SlowSTOType = 20
  PFType = 21
  ZCMACDType = 22
  DMIType = 23
  ATRType = 24
  CandleShadowType = 25
  DTType = 26
  CMFOType = 27
  ADType = 28
  RenkoType = 29
  OHLCTypeOld = 35
  MFIType = 41
  RedVsGreenType = 44
  BullBearType = 50
  PercentRRevType = 51
  FIType = 52
  KagiType = 53
  AroonType = 55
  AroonOscType = 56
  BearPowerType = 60
  BullPowerType = 70
  COPPOCKTYPE = 71
  MMATYPE = 72
  RSIVOLTYPE = 75
  CCIType = 76
  CHOType = 77
  SimpleLineType = 78
  LogLineType = 79
  VolatilityType = 85
  UDI = 90
End Enum
