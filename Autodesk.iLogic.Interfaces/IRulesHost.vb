''' <summary>
''' What a compiled rule and the compiler ask of the program that hosts the rules.
''' </summary>
Public Interface IRulesHost
	ReadOnly Property ShowCompilerErrors As Boolean
	Function CompileErrorDialogTitle(codeName As String) As String
	Function GetErrorList() As IErrorList
	''' <summary>
	''' Maps a line of the compiled text to the line of the rule as its user wrote it.
	''' </summary>
	Function GetUserLineNum(compiledLineNum As Integer) As Integer
	Sub SetCompilerMessages(errors As String, warnings As String, title As String)
	Sub FinishRuleExecution()
End Interface

Public Interface IErrorList
	Sub SetSource(sourceType As RuleSourceType, sourceName As String)
	Sub AddErrorMessage(lineNum As Integer, column As Integer, isWarning As Boolean, errorNumber As String, message As String)
End Interface

''' <summary>
''' Implemented by the class that a compiled rule holds; called in the order SetHost, RuleParametersInit, Main, RuleParametersOutput.
''' </summary>
Public Interface IRuleInterface
	Sub SetHost(host As IRulesHost)
	Sub RuleParametersInit()
	Sub Main()
	Sub RuleParametersOutput()
End Interface
