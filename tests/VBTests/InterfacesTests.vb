Imports Autodesk.iLogic.Interfaces

Public Class InterfacesTests
    ' Stored rules keep these numbers: an unset corner or source reads back as the first member.
    <Fact>
    Public Sub UnsetEnumsReadAsTheirZeroMember()
        Dim corner As SheetCorner
        Dim source As RuleSourceType
        Assert.Equal(SheetCorner.Automatic, corner)
        Assert.Equal(RuleSourceType.Main, source)
        Assert.Equal(2, CInt(RuleSourceType.OtherVbRule))
    End Sub
End Class
