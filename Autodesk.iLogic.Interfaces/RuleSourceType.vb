''' <summary>
''' Three rule source kinds, hidden from editor browsing; each upper-case alias has the same value,
''' 0, 1 or 2, as its counterpart.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Enum RuleSourceType
	Main = 0
	ExternalFile = 1
	OtherVbRule = 2
	MAIN_RULE_SOURCE = Main
	EXTERNAL_SOURCE = ExternalFile
	EXTERNAL_RULE = OtherVbRule
End Enum
