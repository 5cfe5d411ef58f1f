' Exposes a panel frame's part number, height, width and options to a PropertyGrid-style editor
' under the "Panel Frame" category. The constructor sets all four values. Part number, height and
' width are read-only; only Options can be changed afterwards.
Imports System.ComponentModel
Public Class cPanelFrameProperty
    Private _options As String
    Private sPN As String
    Private sPH As String
    Private sPW As String
    Private sPO As String
    ''' <summary>
    ''' The height comes before the width in the argument list, so a caller that swaps ph and pw
    ''' swaps the displayed values.
    ''' </summary>
    Public Sub New(pn As String, ph As String, pw As String, po As String)
        sPN = pn
        sPW = pw
        sPH = ph
        sPO = po
    End Sub
    <Category("Panel Frame"),
    Browsable(True),
    [ReadOnly](True),
    DisplayName("Part Number"),
    DefaultValueAttribute("")>
    Public ReadOnly Property PartNumber() As String
        Get
            Return sPN
        End Get
    End Property
    <Category("Panel Frame"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("")>
    Public ReadOnly Property Hight() As String
        Get
            Return sPH
        End Get
    End Property

    <Category("Panel Frame"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("xx")>
    Public ReadOnly Property Width As String
        Get
            Return sPW
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes sPO, the value given as po to the constructor.
    ''' </summary>
    <Category("Panel Frame"),
   Browsable(True),
   DefaultValueAttribute(""),
   Description("Select Product Options")>
    Public Property Options() As String
        Get
            Return sPO
        End Get
        Set(ByVal Value As String)
            sPO = Value
        End Set
    End Property
End Class
