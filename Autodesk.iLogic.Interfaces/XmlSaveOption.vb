''' <summary>
''' Three levels of XML saving, ordered from None (0) to All (2).
''' </summary>
Public Enum XmlSaveOption
	None = 0
	KeysOnly = 1
	All = 2
End Enum
