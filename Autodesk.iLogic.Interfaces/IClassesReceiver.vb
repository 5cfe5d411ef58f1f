Namespace Global.Autodesk.iLogic.Exec
	''' <summary>
	''' Receives the classes that a scan of a DLL finds (AssemblyWithClassInfo.Receiver).
	''' </summary>
	Public Interface IClassesReceiver
	End Interface
End Namespace
