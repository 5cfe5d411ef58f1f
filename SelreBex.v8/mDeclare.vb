' Holds application-wide state shared by forms and modules. This includes ACAD color values with a
' 256-entry color table, text box slots, the shared cColorACAD and cComm instances, the form icon
' and bitmap, and the splash and dialog flags. Fields other than cClr and cmm hold default values
' until other code assigns them.
Imports Microsoft.VisualBasic
Module mDeclare
    '---------------------------------
    'COLOR ACAD
    '---------------------------------
    Public ACAD_Color_Red As Drawing.Color
    Public ACAD_Color_Yellow As Drawing.Color
    Public ACAD_Color_Green As Drawing.Color
    Public ACAD_Color_Cyan As Drawing.Color
    Public ACAD_Color_Blue As Drawing.Color
    Public ACAD_Color_Magenta As Drawing.Color
    Public ACAD_Color_White As Drawing.Color
    ''' <summary>
    ''' VB gives the upper bound, so indexes 0 to 255 make 256 entries.
    ''' </summary>
    Public ACAD_Color(255) As Drawing.Color
    ''' <summary>
    ''' Upper bound 10 gives 11 slots, each Nothing until assigned.
    ''' </summary>
    Public txtColor(10) As TextBox

    Public cClr As New cColorACAD

    '---------------------------------
    'Class Declaration
    '---------------------------------
    Public cmm As New cComm

    '---------------------------------
    'Link to PbComm dll
    '---------------------------------
    Public DetectExcel As Boolean
    Public DetectWord As Boolean

    '---------------------------------
    'Application Form Icon
    '---------------------------------
    Public IconIcon As Drawing.Icon
    Public BmpBitmap As Drawing.Bitmap

    '-------------------------------------------------------
    'Call / Show Splash Screen
    '-------------------------------------------------------
    Public ShowAsAbout As Boolean
    Public INIFileName As String
    Public strVersion As String
    Public strCopyright As String
    Public strTheProjectPath As String

    ''' <summary>
    ''' Set by frmPrompt's buttons and read by its FormClosed handler to decide whether
    ''' checkReplaceFile is updated.
    ''' </summary>
    Public Cancel As Boolean
    Public checkReplaceFile As Boolean

End Module
