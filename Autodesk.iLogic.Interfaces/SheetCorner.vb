''' <summary>
''' Sheet corner choices; Default equals Automatic (0), and each UpperLeft-style name equals its
''' matching corner.
''' </summary>
Public Enum SheetCorner
	Automatic = 0
	TopLeft = 1
	TopRight = 2
	BottomLeft = 3
	BottomRight = 4
	[Default] = Automatic
	UpperLeftCorner = TopLeft
	UpperRightCorner = TopRight
	LowerLeftCorner = BottomLeft
	LowerRightCorner = BottomRight
End Enum
