' Wraps one element's values for display in a PropertyGrid-style editor, with every property under
' the "Element" category. The constructor fixes the name, part number, height and width, which the
' grid shows as read-only. Only Color and Options have setters, so only these two can be edited
' after construction.
Imports System.ComponentModel
Public Class cElementProperty
    Private _options As String
    Private _color As Color
    Private _height As String
    Private _Partnumber As String
    Private _name As String
    Private _width As String
    ''' <summary>
    ''' The argument order differs from the field order. th is the height and tw is the width, and
    ''' the part number and name come last.
    ''' </summary>
    Public Sub New(op As String, clr As Color, th As String, tw As String, pn As String, nm As String)
        _options = op
        _color = clr
        _height = th
        _width = tw
        _Partnumber = pn
        _name = nm
    End Sub
    <Category("Element"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("")>
    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property
    <Category("Element"),
    Browsable(True),
    [ReadOnly](True),
    DisplayName("Part Number"),
    DefaultValueAttribute("")>
    Public ReadOnly Property PartNumber As String
        Get
            Return _Partnumber
        End Get
    End Property
    <Category("Element"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("")>
    Public ReadOnly Property Hight As String
        Get
            Return _height
        End Get
    End Property

    ''' <summary>
    ''' A grid shows a value in bold when it differs from its DefaultValue. A width of "xx"
    ''' therefore appears unmodified, and any other width appears changed.
    ''' </summary>
    <Category("Element"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("xx")>
    Public ReadOnly Property Width As String
        Get
            Return _width
        End Get
    End Property
    <Category("Element"),
    DisplayName("Color"),
    Browsable(True),
    DefaultValueAttribute(""),
    Description("Fabric Color")>
    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(ByVal Value As Color)
            _color = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a free-form string. No converter is attached here, so the grid offers no list of
    ''' choices for it.
    ''' </summary>
    <Category("Element"),
    Browsable(True),
    DefaultValueAttribute(""),
    Description("Select Product Options")>
    Public Property Options As String
        Get
            Return _options
        End Get
        Set(ByVal Value As String)
            _options = Value
        End Set
    End Property
End Class
