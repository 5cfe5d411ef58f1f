''' <summary>
''' Contract for a named rule with activation flags and editable text, where only IsCodeblocks is
''' read-only.
''' </summary>
Public Interface iLogicRule
	Property Name As String
	Property IsActive As Boolean
	Property FireDependentImmediately As Boolean
	Property AutomaticOnParamChange As Boolean
	Property SilentOperation As Boolean
	ReadOnly Property IsCodeblocks As Boolean
	Property Text As String
End Interface
