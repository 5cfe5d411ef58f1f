' Decides whether the current configuration needs a special item, and which width that special
' uses. It checks placed tiles 0 to 14 in cTile first, then the top trim on cPanel(0), then the
' add-on on cPanel(selectedPanelIndex). MakeSpecial and makeSpecialWidth follow that same
' priority, so the width always belongs to the source that made MakeSpecial true. A value stored
' in _specialWidth replaces the computed width.
Option Explicit On

Imports JalmeVo.v8.cSelriliaSpecials
Module mSelriliaSpecials
    Public MakeSpecialItem As TekSpecialItems


    ''' <summary>
    ''' When set, this width is returned by makeSpecialWidth without checking tiles or panels.
    ''' </summary>
    Public _specialWidth As String

    Function MakeSpecial() As Boolean

        ' Short-circuit order: the first source flagged as special wins, and later checks do not
        ' run.
        If MakeElementSpecial() Then
            Return True
        ElseIf MakeTopTrimSpecial() Then
            Return True
        ElseIf MakeAddonSpecial() Then
            Return True
        Else
            Return False

        End If


    End Function


    Public Function MakeElementSpecial() As Boolean

        ' Scans tiles 0 to 14 and stops at the first tile that is both placed and flagged special.
        ' If none matches, the function returns its default False.
        For element = 0 To 14

            If cTile(element).Placed = True And cTile(element).Specials.special Then

                MakeElementSpecial = cTile(element).Specials.special
                Exit For

            End If

        Next



    End Function

    Public Function MakeTopTrimSpecial() As Boolean

        With cPanel(0)

            If .Visible = True Then

                MakeTopTrimSpecial = .SpecialTopTrim.special

            End If

        End With


    End Function


    Public Function MakeAddonSpecial() As Boolean

        ' Reads the panel chosen by selectedPanelIndex, unlike the top-trim check, which always
        ' reads cPanel(0). A hidden panel returns False.
        With cPanel(selectedPanelIndex)

            If .Visible = True Then

                MakeAddonSpecial = .Special.special

            End If


        End With

    End Function


    Public Function makeSpecialWidth() As String


        ' The width is computed only when no override is stored. It is taken from the first source
        ' that MakeSpecial would pick.
        If _specialWidth = Nothing Then

            If mSelriliaSpecials.MakeElementSpecial = True Then
                For element = 0 To 14

                    If cTile(element).Placed = True And cTile(element).Specials.special Then

                        Return cTile(element).Specials.sWidth

                    End If

                Next
            ElseIf mSelriliaSpecials.MakeTopTrimSpecial = True Then
                With cPanel(0)
                    If .Visible = True AndAlso .SpecialTopTrim.special = True Then
                        Return .SpecialTopTrim.sWidth
                    End If


                End With

            ElseIf mSelriliaSpecials.MakeAddonSpecial = True Then

                With cPanel(selectedPanelIndex)

                    If .Visible = True AndAlso .Special.special = True Then

                        Return cPanel(selectedPanelIndex).Special.sWidth

                    End If


                End With

            End If
        Else

            Return _specialWidth


        End If

        ' Reached when no source supplies a width, giving an empty string.
        Return ""
    End Function

End Module
