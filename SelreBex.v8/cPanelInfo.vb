Option Explicit On

''' <summary>
''' What every panel of a panel builder holds, whatever its catalogue: the builders derive their
''' panel classes from it.
''' </summary>
Public Class cPanelInfo

    Public Index As Integer
    Public Visible As Boolean
    Public PartNumber As String
    Public TypeDescription As String
    ''' <summary>
    ''' Number of stack-on panels on the base panel (0 to 2).
    ''' </summary>
    Public StackOnCount As Integer
    Public DoorSwingRight As Boolean
    Public PanelColor As Color
    Public PanelACADColor As String
    ''' <summary>
    ''' True when every option of the frame is chosen.
    ''' </summary>
    Public Complete As Boolean

    Public FrameON_Counter As Integer
    Public GTable_Counter As Integer
    ''' <summary>
    ''' Options chosen per option group, indexes 1 to GTable_Counter.
    ''' </summary>
    Public FrameON_Level() As Integer
    Public FrameOptions As String
    Public FrameOptionDescriptions As String

    Public TopTrimON_Counter As Integer
    Public TopTrim_Gtable_Counter As Integer
    Public TopTrimON_Level() As Integer
    Public TopTrimOptions As String
    Public TopTrimOptiondescriptions As String
    Public TopTrimPartNumber As String

End Class
