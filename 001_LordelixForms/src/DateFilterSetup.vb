''' <summary>
''' Date filter panel; its presets share one group, so only one stays checked, None first.
''' </summary>
Friend Class DateFilterSetup

End Class
