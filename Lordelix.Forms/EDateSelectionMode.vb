''' <summary>
''' The ranges that DateFilterSetup offers; Free keeps the dates picked by hand.
''' </summary>
Public Enum EDateSelectionMode
    None
    Today
    Yesterday
    CurrentWeek
    LastWeek
    CurrentMonth
    LastMonth
    Free
End Enum
