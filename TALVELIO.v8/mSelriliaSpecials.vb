' Decides whether the current configuration needs a special item and which width it carries, by
' checking placed tiles, panel 0's top trim and the selected panel's add-on. MakeSpecial and
' makeSpecialWidth check these in the same order (element, top trim, add-on), so both report the
' same source first. All state is read from the shared cTile and cPanel arrays and
' selectedPanelIndex, and a non-empty _specialWidth replaces the computed width.
Imports JalmeVo.v8.cSelriliaSpecials

Module mSelriliaSpecials
    Public MakeSpecialItem As BeltaraSpecialItems

    Public _specialWidth As String
    ''' <summary>
    ''' Tries the three checks in order and returns True as soon as one succeeds; the later checks
    ''' are then not evaluated.
    ''' </summary>
    Public Function MakeSpecial() As Boolean
        If Not MakeElementSpecial() Then
            If Not MakeTopTrimSpecial() Then
                If Not MakeAddonSpecial() Then
                Else
                    Return True
                End If
            Else
                Return True
            End If

        Else
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Scans tile slots 0 to 11 and returns True for the first one that is both placed and marked
    ''' special; an unplaced tile is ignored even if it is marked special.
    ''' </summary>
    Public Function MakeElementSpecial() As Boolean
        Dim t As Integer
        For t = 0 To 11
            If cTile(t).Placed = True And cTile(t).Specials.special = True Then
                Return cTile(t).Specials.special
            End If
        Next

        Return False
    End Function

    Public Function MakeTopTrimSpecial() As Boolean
        With cPanel(0)
            If .Visible = True Then
                Return .SpecialTopTrim.special
            Else
                Return False
            End If
        End With

    End Function

    Public Function MakeAddonSpecial() As Boolean
        ' Reads the panel at selectedPanelIndex, so the result depends on which panel is selected
        ' at the time of the call; a hidden panel counts as not special.
        With cPanel(selectedPanelIndex)
            If .Visible = True Then
                Return .Special.special
            Else
                Return False
            End If
        End With

    End Function
    Public Function makeSpecialWidth() As String

        Dim t As Integer

        ' An explicitly set _specialWidth wins. VB string equality treats Nothing and "" alike, so
        ' either one falls through to computing the width.
        If _specialWidth = vbNullString Then
            If MakeElementSpecial() Then
                For t = 0 To 11
                    If cTile(t).Placed = True And cTile(t).Specials.special = True Then
                        Return cTile(t).Specials.sWidth
                    End If
                Next

            ElseIf MakeTopTrimSpecial() Then
                With cPanel(0)
                    If .Visible = True Then
                        If .SpecialTopTrim.special Then
                            Return .SpecialTopTrim.sWidth
                        End If
                    End If
                End With

            ElseIf MakeAddonSpecial() Then
                With cPanel(selectedPanelIndex)
                    If .Visible = True Then
                        If .Special.special Then
                            Return cPanel(selectedPanelIndex).Special.sWidth
                        End If
                    End If
                End With

            End If
        Else
            Return _specialWidth
        End If

        ' Reached when no source is special, which gives an empty width.
        Return ""
    End Function

End Module
