Module Module_ShowData


#Region " Variables "

  ' The views whose settings the program keeps
  Friend Enum ViewModes
    Plot
    Position
    Map
  End Enum

  Friend ViewMode As ViewModes
  ' A zoom of 0 would show nothing, so it starts at 1
  Friend PositionZoom As Single = 1

#End Region

End Module
