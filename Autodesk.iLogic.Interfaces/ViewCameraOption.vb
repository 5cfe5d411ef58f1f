''' <summary>
''' Four camera extent options; None is 0, the value a new variable holds.
''' </summary>
Public Enum ViewCameraOption
	None = 0
	SetExtents = 1
	FitExtents = 2
	NoChangeExtents = 3
End Enum
