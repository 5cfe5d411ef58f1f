' Presents a top trim's name, part number and options to a PropertyGrid-style editor under the
' "TopTrim" category. Name and part number are fixed by the constructor, and only Options has a
' setter. OptionsList is a string converter that supplies a fixed list of values. A grid uses it
' to offer those values as a drop-down for a string property.
Imports System.ComponentModel
Public Class cTopTrimProperty
    Private _options As String
    Private _Partnumber As String
    Private _name As String
    ''' <summary>
    ''' The arguments arrive as options, part number and name, the reverse of the field order.
    ''' </summary>
    Public Sub New(PO As String, PN As String, NM As String)
        _options = PO
        _Partnumber = PN
        _name = NM
    End Sub
    <Category("TopTrim"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("")>
    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property
    <Category("TopTrim"),
    Browsable(True),
    [ReadOnly](True),
    DisplayName("Part Number"), DefaultValueAttribute("")>
    Public ReadOnly Property PartNumber As String
        Get
            Return _Partnumber
        End Get
    End Property


    <Category("TopTrim"),
    Browsable(True),
    [ReadOnly](True), DefaultValueAttribute("xx")>
    Public ReadOnly Property Width As String
        Get
            ' Always returns "xx", which matches the DefaultValue, so a grid never shows this
            ' width as changed.
            Return "xx"
        End Get
    End Property
    <Category("TopTrim"),
    Browsable(True),
    DefaultValueAttribute(""),
    Description("Select Product Options")>
    Public Property Options As String
        Get
            Return _options
        End Get
        Set(value As String)
            _options = value
        End Set
    End Property
End Class
''' <summary>
''' GetStandardValuesExclusive is not overridden, so the base class's False applies and a typed
''' value outside the list is still accepted.
''' </summary>
Public Class OptionsList
    Inherits StringConverter
    Private _Options() As String
    Public Sub New(Opt() As String)
        MyBase.New()
        ' Keeps a reference to the caller's array, so later changes to that array show up in the
        ' list.
        _Options = Opt
    End Sub
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        'обязательно переопределяем этот метод и устанавливаем возвращаемое значение в true
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' Builds a new collection from the stored array each time the grid asks for the list.
        Return New StandardValuesCollection(_Options)
    End Function
End Class
