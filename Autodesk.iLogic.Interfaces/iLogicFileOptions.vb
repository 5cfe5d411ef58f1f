''' <summary>
''' Read-write settings for one add-in directory and an array of external rule directories.
''' </summary>
Public Interface iLogicFileOptions
	Property AddinDirectory As String

	Property ExternalRuleDirectories As String()
End Interface
