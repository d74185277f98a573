''' <summary>
''' Values run 0 through 16 without gaps, so an array indexed by mode needs 17 slots.
''' </summary>
Public Enum eLineModes
  ePlain = 0            'Straight point to point line
  eInfinite = 1         'Maintains slope for infinite distance from segment
  eVFib = 2             'Ret and Ext fib lines in Vertical mode
  eHFib = 3             'Ret and Ext fib lines in horizontal mode
  eBox = 4              'Rectangle with point 1 opposite points 2,3,4
  eFan = 5              'Sets of lines add up to point 2
  eParallel = 6         'Sets of lines parallel to infinite line 1-2 (first seg will be infinite)
  eArc = 7              'ARC drawing mode
  eCircle = 8           'Circle mode
  eEllipse = 9          'Ellipse mode
  eAPF = 10              'Andrews pitchfork
  eComment = 11          'Segment has a comment
  eLSQR = 12             'Linear regression line
  eFixedParallel = 13    'Sets of lines parallel to infinite line 1-2
  ePeak = 14             'Modifies segment - peak support
  eTrough = 15           'MOdifies segment - trough resistance
  eTargets = 16
End Enum
