''' <summary>
''' Groups the record layouts used to describe catalog items, their selectable options, panels and
''' special-order settings. ItemType and PanelType each carry an array of OptionType and one
''' SpecialType. ItemType implements IComparable so that an array or list of items can be sorted
''' with the standard Sort calls. cTekTypeStructure derives from this class and adds only a
''' constructor that passes its arguments up.
''' </summary>
Public Class cBeltaraTypeStructure


	Public Structure ItemType : Implements IComparable
		Dim IT As String
		Dim ITP As String
		Dim ITD As String
		Dim SP As SpecialType
		Dim IOR As Integer
		Dim ISD As Integer
		Dim IHT As String
		Dim IFR As String
		Dim IFS As String
		Dim IMG As String
		Dim ICG As String
		Dim SO() As OptionType
		Dim itEND As String
		''' <summary>
		''' Sorts by IOR first and uses ISD only to break ties. For example, IOR 2 and ISD 5 against
		''' IOR 2 and ISD 3 gives c = 0 on IOR, then 1 on ISD, so the first item sorts after the
		''' second. An obj that is not an ItemType makes CType throw.
		''' </summary>
		Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
			Dim sT As ItemType = CType(obj, ItemType)

			Dim c As Integer = Me.IOR.CompareTo(sT.IOR)
			If c = 0 Then c = Me.ISD.CompareTo(sT.ISD)

			Return c
		End Function

	End Structure
	Enum Direction
		Ascending = 1
		Descending = -1

	End Enum
	Public Shared Property sortBydeir As Direction
	Public Structure OptionType
		Dim ISL As String
		Dim IOG As String
		Dim ION As String
		Dim IOD As String
		Dim IOP As String
		Dim soEND As String
	End Structure
	Public Structure PanelType
		Dim TPN As String
		Dim TPD As String
		Dim TMC As String
		Dim PL As String
		Dim TFR As String
		Dim THT As String
		Dim TTH As String
		Dim PN As String
		Dim PD As String
		Dim WD As String
		Dim WT As String
		Dim VO As String
		Dim SO() As OptionType
		Dim SP As SpecialType
	End Structure

	Public Structure SpecialType
		Dim Special As Boolean
		Dim IXX As String
		Dim INL As String
		Dim INE As String
	End Structure

	Sub New(SL As Integer, SL_T As Integer, SL_A As Integer)
	End Sub
End Class
''' <summary>
''' The panel builders name the type structure cTekTypeStructure.
''' </summary>
Public Class cTekTypeStructure
	Inherits cBeltaraTypeStructure
	''' <summary>
	''' Passes the three arguments to the base constructor unchanged, in the same order.
	''' </summary>
	Sub New(SL As Integer, SL_T As Integer, SL_A As Integer)
		MyBase.New(SL, SL_T, SL_A)
	End Sub
End Class
