''' <summary>
''' The attribute hides this type from IntelliSense completion lists; code can still name it
''' directly.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
Public Interface iLogicParameter
	''' <summary>
	''' Each member repeats the attribute, so its members also stay out of completion lists even
	''' when code names this interface directly.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
	Property Name As String
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
	ReadOnly Property IsBoolean As Boolean
	''' <summary>
	''' Value is read-only and typed Object, so this interface neither lets callers assign it nor
	''' fixes its type at compile time.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
	ReadOnly Property Value As Object
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
	Property Comment As String
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
	Property MultiValues As String()
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
	Property IsKey As Boolean
End Interface
