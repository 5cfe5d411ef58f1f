' The members of the classes of Autodesk.iLogic.Runtime that implement these interfaces (CadDoc, CadDrawing,
' CadDrawingSheet, CadDrawingView, CadViewBalloons, Geometry), as a rule calls them through ThisDoc and ThisDrawing.
Public Interface ICadDoc
	''' <summary>
	''' ICadDoc offers three separate Inventor.Document properties, Document, FactoryDocument and
	''' ModelDocument. The interface itself does not define how they relate, so callers choose among
	''' them by name.
	''' </summary>
	ReadOnly Property Document As Inventor.Document
	ReadOnly Property FactoryDocument As Inventor.Document
	ReadOnly Property ModelDocument As Inventor.Document
	ReadOnly Property Path As String
	Property WorkspacePath As String
	ReadOnly Property Geometry As Autodesk.iLogic.Interfaces.IGeometry
	Property ActiveModelState As String
	''' <summary>
	''' Both FileName and PathAndFileName are parameterized read-only properties whose withExtension
	''' argument defaults to False, so a call written without the argument passes False.
	''' </summary>
	ReadOnly Property FileName(Optional withExtension As Boolean = False) As String
	ReadOnly Property PathAndFileName(Optional withExtension As Boolean = False) As String
	''' <summary>
	''' ChangeExtension takes only the new extension and no path, so any path in the returned string
	''' must come from the implementing document.
	''' </summary>
	Function ChangeExtension(extension As String) As String
	Sub Save()
	''' <summary>
	''' Launch returns the System.Diagnostics.Process, so the caller can keep, wait on or inspect
	''' the started process.
	''' </summary>
	Function Launch(fileName As String) As System.Diagnostics.Process
End Interface
Public Interface ICadDrawing
	''' <summary>
	''' ActiveSheet and Sheet(sheetName) both return ICadDrawingSheet, so the same sheet members
	''' apply however the sheet was reached.
	''' </summary>
	ReadOnly Property ActiveSheet As Autodesk.iLogic.Interfaces.ICadDrawingSheet
	Property ResourceFileName As String
	Property KeepExtraResources As Boolean
	ReadOnly Property Document As Inventor.DrawingDocument
	ReadOnly Property ModelDocument As Inventor.Document
	ReadOnly Property ModelFactoryDocument As Inventor.Document
	ReadOnly Property Sheet(sheetName As String) As Autodesk.iLogic.Interfaces.ICadDrawingSheet
	Sub DocumentCheck()
End Interface
Public Interface ICadDrawingSheet
	ReadOnly Property Name As String
	ReadOnly Property Height As Double
	ReadOnly Property Width As Double
	ReadOnly Property Sheet As Inventor.Sheet
	ReadOnly Property Size As String
	Property TitleBlock As String
	Property Border As String
	''' <summary>
	''' The two ChangeSize overloads differ in their first arguments: two Doubles for a custom
	''' height and width, or one size string. Both end with MoveBorderItems.
	''' </summary>
	Sub ChangeSize(customHeight As Double, customWidth As Double, MoveBorderItems As Boolean)
	Sub ChangeSize(size As String, MoveBorderItems As Boolean)
	ReadOnly Property View(viewName As String) As Autodesk.iLogic.Interfaces.ICadDrawingView
	''' <summary>
	''' Because promptedEntries is a ParamArray, callers may list any number of strings after the
	''' name, or none, in which case the method receives an empty array.
	''' </summary>
	Sub SetTitleBlock(titleBlockName As String, ParamArray promptedEntries As String())
	Sub SetBorder(borderName As String, ParamArray promptedEntries As String())
End Interface
Public Interface ICadDrawingView
	ReadOnly Property Name As String
	''' <summary>
	''' Center can be set as a DocumentUnitsPoint2d, while SetCenter takes the two coordinates as
	''' plain Doubles.
	''' </summary>
	Property Center As Autodesk.iLogic.Types.DocumentUnitsPoint2d
	ReadOnly Property View As Inventor.DrawingView
	ReadOnly Property Height As Double
	ReadOnly Property Width As Double
	Property Scale As Double
	Property ScaleString As String
	ReadOnly Property ModelDocument As Inventor.Document
	ReadOnly Property ModelFactoryDocument As Inventor.Document
	ReadOnly Property Balloons As Autodesk.iLogic.Interfaces.ICadViewBalloons
	Sub SetCenter(centerX As Double, centerY As Double)
	''' <summary>
	''' SpacingBetween is a readable and writable parameterized property, overloaded on the other
	''' view given as an ICadDrawingView or by its name. Setting it is written as
	''' View.SpacingBetween(other) = value.
	''' </summary>
	Property SpacingBetween(otherView As Autodesk.iLogic.Interfaces.ICadDrawingView) As Double
	Property SpacingBetween(otherViewName As String) As Double
	Sub SetSpacingToCorner(distanceX As Double, distanceY As Double)
	''' <summary>
	''' This overload differs from the one above only by the trailing SheetCorner argument.
	''' </summary>
	Sub SetSpacingToCorner(distanceX As Double, distanceY As Double, corner As Autodesk.iLogic.Interfaces.SheetCorner)
End Interface
Public Interface ICadViewBalloons
	''' <summary>
	''' DoNotAttachToComponent and AttachToComponent name the component by string, while Reattach
	''' takes no argument.
	''' </summary>
	Sub DoNotAttachToComponent(componentName As String)
	Sub AttachToComponent(componentName As String)
	Sub Reattach()
End Interface
Public Interface IGeometry
	''' <summary>
	''' The Point overloads accept three coordinates, an entity name, or a ComponentArgument plus an
	''' entity name.
	''' </summary>
	Function Point(x As Double, y As Double, z As Double) As Autodesk.iLogic.Types.DocumentUnitsPoint
	Function Point(entityName As String) As Autodesk.iLogic.Types.DocumentUnitsPoint
	Function Point(component As Autodesk.iLogic.Types.ComponentArgument, entityName As String) As Autodesk.iLogic.Types.DocumentUnitsPoint
	Function Vector(x As Double, y As Double, z As Double) As Autodesk.iLogic.Types.DocumentUnitsVector
	Function Matrix() As Autodesk.iLogic.Types.DocumentUnitsMatrix
	''' <summary>
	''' A call such as Matrix() with no arguments resolves to the parameterless overload, because VB
	''' prefers a candidate that needs no ParamArray expansion.
	''' </summary>
	Function Matrix(ParamArray cells As Double()) As Autodesk.iLogic.Types.DocumentUnitsMatrix
	Function Matrix(ucsName As String) As Autodesk.iLogic.Types.DocumentUnitsMatrix
	Function Matrix(component As Autodesk.iLogic.Types.ComponentArgument, ucsName As String) As Autodesk.iLogic.Types.DocumentUnitsMatrix
	Function Matrix(originPt As Autodesk.iLogic.Types.DocumentUnitsPoint, xDirection As Autodesk.iLogic.Types.DocumentUnitsVector, yDirection As Autodesk.iLogic.Types.DocumentUnitsVector) As Autodesk.iLogic.Types.DocumentUnitsMatrix
	''' <summary>
	''' This overload has the same first three parameter types as the one above; the extra
	''' rotationAngle Double is what tells them apart in overload resolution.
	''' </summary>
	Function Matrix(originPt As Autodesk.iLogic.Types.DocumentUnitsPoint, xDirection As Autodesk.iLogic.Types.DocumentUnitsVector, zDirection As Autodesk.iLogic.Types.DocumentUnitsVector, rotationAngle As Double) As Autodesk.iLogic.Types.DocumentUnitsMatrix
	Function Point2d(x As Double, y As Double) As Autodesk.iLogic.Types.DocumentUnitsPoint2d
	Function Point2dList(points As Double(,)) As System.Collections.Generic.IList(Of Autodesk.iLogic.Types.DocumentUnitsPoint2d)
	Function Vector2d(x As Double, y As Double) As Autodesk.iLogic.Types.DocumentUnitsVector2d
End Interface
