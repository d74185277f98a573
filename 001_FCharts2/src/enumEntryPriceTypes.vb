Public Enum enumEntryPriceTypes
  Typical
  Close
  Other
End Enum
