' Decides whether the tile held in cTile(index) may stay where it was placed, given the panel or
' add-on slot it sits over, and returns a Boolean for each height family. The functions with an sl
' argument build a vertical window from Outsidepanel(sl).Top, panelTop and the slot's height, then
' apply tile-type and frame-style rules using cPanel(sl).Type. The functions without sl compare
' the tile's Top with the form-level Tile_Level1, Tile_Level2 and Tile_Level3 under rules read
' from cPanel(0). Every function reads only shared form state and changes none, apart from the red
' status-bar message that Status_Text_Icon shows on some rejections. Any path that reaches End
' Function without a Return yields the Boolean default False, so many rejections happen without
' any message.
Imports WELVOVO.v8.TLEPAD
Imports WELVOVO.v8.cTLEPanel
Imports TEKLYNX.Barcode
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form


    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 9 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check9HeightTilePlacement_AddOn(ByVal index As Integer, ByVal sl As Int16) As Boolean
        ' The window spans [testTop, testbottom), with the top included and the bottom excluded;
        ' it is only built for an add-on slot, so sl of 0 or less returns False.
        Dim testTop As Integer
        If sl > 0 Then
            ' Outsidepanel(sl).Top is offset by panelTop so that it is measured the same way as
            ' cTile(index).Top. Example: Top 100 and panelTop 20 give a testTop of 120.
            testTop = Outsidepanel(sl).Top + panelTop 'get the top of the TestPanel 
            Dim testbottom As Integer = testTop + Outsidepanel(sl).Height
            ' The 18 trim depends on cPanel(0), not on the slot's own panel. Continuing the
            ' example with a height of 90, testbottom is 210, or 192 unless cPanel(0) is
            ' Non_Symmetric, so a tile whose Top is 195 passes only in the Non_Symmetric case.
            If (cPanel(0).Type <> PanelTypes.Non_Symmetric) Then testbottom -= 18  'get the bottom of the TestPanel

            ' A tile whose height differs from the slot height falls through to False.
            If cTile(index).Height = Outsidepanel(sl).Height Then
                ' A PowerComm tile (any of the nine PowerComm and _CW types) is decided only by
                ' whether cPanel(sl) is Symmetric; its Top is not tested against the window.
                If cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then 'PowerComm tile cannot be placed in non-symetric panel
                    If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    ' Non-PowerComm tiles are accepted when their Top lies in the window;
                    ' otherwise they fall through to False.
                    If cTile(index).Top >= testTop And cTile(index).Top < testbottom Then
                        Return True
                    End If
                End If
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 30 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check30HeightTilePlacement_AddOn(ByVal index As Integer, ByVal sl As Int16) As Boolean
        ' Same window as the 9-height check, but here the height match and the Top range are both
        ' required before any tile-type rule is applied.
        Dim testTop As Integer
        If sl > 0 Then
            testTop = Outsidepanel(sl).Top + panelTop 'get the top of the TestPanel 
            Dim testbottom As Integer = testTop + Outsidepanel(sl).Height
            ' The trim again looks at cPanel(0).Type, while the type rules below look at
            ' cPanel(sl).Type.
            If (cPanel(0).Type <> PanelTypes.Non_Symmetric) Then testbottom -= 18  'get the bottom of the TestPanel
            If cTile(index).Height = Outsidepanel(sl).Height Then
                If cTile(index).Top >= testTop And cTile(index).Top < testbottom Then
                    ' The Case order matters only for readability, because the type groups do not
                    ' overlap; any type not listed is accepted through Case Else.
                    Select Case cTile(index).Type
                        ' Wood tiles are accepted only on a Symmetric slot panel, and they are
                        ' rejected without a status message.
                        Case TileTypes.Wood, TileTypes.Wood_Corridor
                            If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                Return True
                            Else
                                Return False
                            End If
                        ' Glazed tiles with frame style W need a Symmetric slot, and a rejection
                        ' shows a message; glazed tiles with any other frame style are accepted on
                        ' any slot type.
                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                    Return True
                                Else
                                    Status_Text_Icon(StatusBar, "Cannot be applied to 30 height No-symmetric Add-On Panel(KPOF).", My.Resources.Button_Red, 0)
                                    Return False
                                End If
                            Else
                                Return True
                            End If
                        ' Corridor glazed tiles are rejected with a message on Non_Symmetric slots
                        ' and accepted on Symmetric ones; any other slot type falls through to a
                        ' silent False.
                        Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                            If (cPanel(sl).Type = PanelTypes.Non_Symmetric) Then
                                Status_Text_Icon(StatusBar, "Cannot be applied to 30 hight No-symmetric Add-On Panel(KPOF).", My.Resources.Button_Red, 0)
                                Return False
                            Else
                                If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                    Return True
                                End If
                            End If
                        ' PowerComm tiles are accepted only on a Symmetric slot; otherwise control
                        ' leaves the Select and the function returns the default False.
                        Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.International_PowerComm, TileTypes.Laminate_PowerComm, TileTypes.Metal_PowerComm, TileTypes.Wood_PowerComm, TileTypes.Metal_PowerComm_CW, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm_CW
                            If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                Return True
                            End If
                        Case Else
                            Return True
                    End Select
                End If
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 15 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check15HeightTilePlacement_AddOn(ByVal index As Integer, ByVal sl As Int16) As Boolean
        ' Builds the same [testTop, testbottom) window as the 30-height check, including the 18
        ' trim taken from cPanel(0).
        Dim testTop As Integer
        If sl > 0 Then
            testTop = Outsidepanel(sl).Top + panelTop 'get the top of the TestPanel 
            Dim testbottom As Integer = testTop + Outsidepanel(sl).Height
            If (cPanel(0).Type <> PanelTypes.Non_Symmetric) Then testbottom -= 18      'get the bottom of the TestPanel

            If cTile(index).Height = Outsidepanel(sl).Height Then
                If cTile(index).Top >= testTop And cTile(index).Top < testbottom Then
                    ' The rules match the 30-height check except that there is no Wood case, so
                    ' Wood tiles reach Case Else and are accepted on any slot type.
                    Select Case cTile(index).Type
                        ' PowerComm tiles are accepted only on a Symmetric slot, with an explicit
                        ' False and no message otherwise.
                        Case TileTypes.Acoustic_PowerComm, TileTypes.Fabric_PowerComm, TileTypes.International_PowerComm, TileTypes.Laminate_PowerComm, TileTypes.Metal_PowerComm, TileTypes.Wood_PowerComm, TileTypes.Metal_PowerComm_CW, TileTypes.Acoustic_PowerComm_CW, TileTypes.Laminate_PowerComm_CW
                            If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                Return True
                            Else
                                Return False
                            End If
                        ' Glazed tiles with frame style W are limited to Symmetric slots, and a
                        ' rejection shows the status message; other frame styles always pass.
                        Case TileTypes.Glazed, TileTypes.Double_Glazed, TileTypes.Architectural_Glazed, TileTypes.Double_Architectural_Glazed
                            If cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                    Return True
                                Else
                                    Status_Text_Icon(StatusBar, "Only can be applied to 15 height Non-Symmetric Add-On Panel(KPOF).", My.Resources.Button_Red, 0)
                                    Return False
                                End If
                            Else
                                Return True
                            End If
                        ' Corridor glazed tiles on a Non_Symmetric slot show the message and fail;
                        ' Symmetric passes, and any other slot type falls through to a silent
                        ' False.
                        Case TileTypes.Glazed_Corridor, TileTypes.Double_Glazed_Corridor, TileTypes.Architectural_Glazed_Corridor, TileTypes.Double_Architectural_Glazed_Corridor
                            If (cPanel(sl).Type = PanelTypes.Non_Symmetric) Then
                                Status_Text_Icon(StatusBar, "Only can be applied to 15 height Non-Symmetric Add-On Panel(KPOF).", My.Resources.Button_Red, 0)
                                Return False
                            Else
                                If (cPanel(sl).Type = PanelTypes.Symmetric) Then
                                    Return True
                                End If
                            End If
                        Case Else
                            Return True
                    End Select
                End If
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 35 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check35HeightTilePlacement(ByVal index As Integer) As Boolean
        ' Only frame style X is checked; any other frame style, or a panel type not named below,
        ' returns the default False with no message.
        If (cPanel(0).panelFrameStyle = PanelFrameStyles.X) Then
            ' Standard and Semi_Segmented panels use Tile_Level1 as the base, while Segmented and
            ' SegmentedRail use Tile_Level2.
            If (cPanel(0).Type = PanelTypes.Standard Or cPanel(0).Type = PanelTypes.Semi_Segmented) Then
                ' The comparison is strict and allows a 3-unit margin. Example: with Tile_Level1
                ' at 200 the Top must exceed 197, so 198 passes and 197 fails with the message.
                If (cTile(index).Top > Tile_Level1 - 3) Then
                    Return True
                Else
                    Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                    Return False
                End If
            ElseIf (cPanel(0).Type = PanelTypes.Segmented Or cPanel(0).Type = PanelTypes.SegmentedRail) Then
                If (cTile(index).Top > Tile_Level2 - 3) Then
                    Return True
                Else
                    Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                    Return False
                End If
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 51 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check50HeightTilePlacement(ByVal index As Integer) As Boolean
        ' Unlike the 35- and 41-height checks, these tests use less-than, so the tile must sit
        ' above the level minus 3. Example: with Tile_Level2 at 300, a Top of 296 passes and 297
        ' fails.
        If (cPanel(0).panelFrameStyle = PanelFrameStyles.X) Then
            Select Case cPanel(0).Type
                Case PanelTypes.Segmented, PanelTypes.SegmentedRail
                    ' A panel whose height is not PH_51 is rejected with the same message as a
                    ' misplaced tile.
                    If (cPanel(0).pHeight = PanelHeights.PH_51) Then
                        If (cTile(index).Top < Tile_Level2 - 3) Then
                            Return True
                        Else
                            Status_Text_Icon(StatusBar, "Only can be placed at base level of the 51'' height Floor Flush Panel.", My.Resources.Button_Red, 0)
                            Return False
                        End If
                    Else
                        Status_Text_Icon(StatusBar, "Only can be placed at base level of the 51'' height Floor Flush Panel.", My.Resources.Button_Red, 0)
                        Return False
                    End If
                ' Standard panels measure against Tile_Level1 instead of Tile_Level2;
                ' Semi_Segmented and other types leave the Select and reach the explicit False
                ' below without a message.
                Case PanelTypes.Standard
                    If (cPanel(0).pHeight = PanelHeights.PH_51) Then
                        If (cTile(index).Top < Tile_Level1 - 3) Then
                            Return True
                        Else
                            Status_Text_Icon(StatusBar, "Only can be placed at base level of the 51'' height Floor Flush Panel.", My.Resources.Button_Red, 0)
                            Return False
                        End If
                    Else
                        Status_Text_Icon(StatusBar, "Only can be placed at base level of the 51'' height Floor Flush Panel.", My.Resources.Button_Red, 0)
                        Return False
                    End If
            End Select
        End If
        ' Reached for non-X frame styles and for panel types not handled in the Select.
        Return False
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 42 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check41HeightTilePlacement(ByVal index As Integer) As Boolean
        ' Requires frame style X and a panel height of PH_42; a non-X frame style returns False
        ' with no message.
        If (cPanel(0).panelFrameStyle = PanelFrameStyles.X) Then
            ' Standard panels measure against Tile_Level2.
            If (cPanel(0).Type = PanelTypes.Standard) Then  'cPanel(0).Type = Standard and 42 height
                If (cPanel(0).pHeight = PanelHeights.PH_42) Then
                    ' The strict test allows a 3-unit margin. Example: with Tile_Level2 at 250 the
                    ' Top must be at least 248.
                    If (cTile(index).Top > Tile_Level2 - 3) Then
                        Return True
                    Else
                        Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                        Return False
                    End If
                Else
                    Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                    Return False
                End If
            ElseIf (cPanel(0).Type = PanelTypes.Segmented Or cPanel(0).Type = PanelTypes.SegmentedRail) Then  'cPanel(0).Type = Segmented or SegmentedRail and 42 height
                If (cPanel(0).pHeight = PanelHeights.PH_42) Then
                    If (cTile(index).Top > Tile_Level3 - 3) Then
                        Return True
                    Else
                        Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                        Return False
                    End If
                Else
                    Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                    Return False
                End If
            End If
        Else
            Return False
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 12 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check12HeightTilePlacement(ByVal index As Integer, ByVal sl As Integer) As Boolean
        ' The sl > 0 branch tests the tile against an add-on slot; otherwise only a SegmentedRail
        ' main panel can accept the tile.
        Dim testTop As Integer
        If sl > 0 Then      'Outside Panel
            testTop = Outsidepanel(sl).Top + panelTop 'get the top of the TestPanel 
            Dim testbottom As Integer = testTop + Outsidepanel(sl).Height
            If (cPanel(0).Type <> PanelTypes.Non_Symmetric) Then testbottom -= 18           'get the bottom of the TestPanel

            ' The four Architectural glazed types are never accepted on an add-on slot here; they
            ' fall through to False.
            If cTile(index).Type <> TileTypes.Architectural_Glazed And cTile(index).Type <> TileTypes.Architectural_Glazed_Corridor And cTile(index).Type <> TileTypes.Double_Architectural_Glazed And cTile(index).Type <> TileTypes.Double_Architectural_Glazed_Corridor Then
                ' The height of the panel at index cPanel(0).StackOnCount must equal the slot's
                ' Outsidepanel height. Later the tile's TileHeight must also equal that panel
                ' height, so all three values must agree.
                If cPanel(cPanel(0).StackOnCount).pHeight = Outsidepanel(sl).Height Then
                    If cTile(index).Top >= testTop And cTile(index).Top < testbottom Then
                        If cTile(index).TileHeight = cPanel(cPanel(0).StackOnCount).pHeight Then
                            ' The slot's own panel type chooses the frame-style rule:
                            ' Non_Symmetric slots exclude W-framed glazing and all PowerComm
                            ' tiles.
                            If cPanel(sl).Type = PanelTypes.Non_Symmetric Then
                                ' A Glazed or Double_Glazed tile with frame style W gets no Return
                                ' and falls through to False.
                                If cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed Then
                                    If Not cTile(index).TileFrameStyle = TileFrameStyles.W And Not cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                        Return True
                                    End If
                                ElseIf cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                                    Return False
                                Else
                                    Return True
                                End If
                            Else
                                ' Symmetric and other slot types exclude S-framed Glazed and
                                ' Double_Glazed tiles and accept every other type, including
                                ' PowerComm.
                                If cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed Then
                                    If Not cTile(index).TileFrameStyle = TileFrameStyles.S And Not cTile(index).TileFrameStyle = TileFrameStyles.S Then
                                        Return True
                                    End If
                                Else
                                    Return True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf cPanel(0).Type = PanelTypes.SegmentedRail Then                  'cPanel(0).Type = SegmentedRail and 42 height
            If cPanel(0).pHeight = PanelHeights.PH_42 Then
                ' The accepted band is [Tile_Level3, Tile_Level2 - 3). Example: with the levels at
                ' 100 and 160, a Top from 100 to 156 passes, and anything outside that range falls
                ' through to False.
                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                    ' Within the band, PowerComm tiles are rejected only when the main frame style
                    ' is U.
                    If (cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW) Then
                        If (cPanel(0).panelFrameStyle = PanelFrameStyles.U) Then
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        Return True
                    End If
                End If
            Else
                Return False
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 20 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check20HeightTilePlacement(ByVal index As Integer) As Boolean
        ' Only Segmented and SegmentedRail main panels qualify; every rejection here shows the
        ' base-level message.
        If (cPanel(0).Type = PanelTypes.Segmented Or cPanel(0).Type = PanelTypes.SegmentedRail) Then 'cPanel(0).Type = Segmented or SegmentedRail
            ' This uses the strict test with a 3-unit margin against Tile_Level1, so with the
            ' level at 200 a Top of 198 or more passes.
            If cTile(index).Top > Tile_Level1 - 3 Then
                Return True
            Else
                Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
                Return False
            End If
        Else
            Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
            Return False
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 21 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check21HeightTilePlacement(ByVal index As Integer, ByVal sl As Integer) As Boolean
        ' Like the 12-height check, except that on an add-on slot the stacked panel's height is
        ' matched against the tile's TileHeight, not against Outsidepanel(sl).Height.
        Dim testTop As Integer
        If sl > 0 Then    'Outside Panel
            testTop = Outsidepanel(sl).Top + panelTop 'get the top of the TestPanel 
            Dim testbottom As Integer = testTop + Outsidepanel(sl).Height
            If cPanel(0).Type <> PanelTypes.Non_Symmetric Then testbottom -= 18  'get the bottom of the TestPanel

            If cTile(index).Type <> TileTypes.Architectural_Glazed And cTile(index).Type <> TileTypes.Architectural_Glazed_Corridor And cTile(index).Type <> TileTypes.Double_Architectural_Glazed And cTile(index).Type <> TileTypes.Double_Architectural_Glazed_Corridor Then
                ' A mismatch between the height of cPanel(cPanel(0).StackOnCount) and the tile's
                ' TileHeight falls through to False.
                If cPanel(cPanel(0).StackOnCount).pHeight = cTile(index).TileHeight Then
                    If cTile(index).Top >= testTop And cTile(index).Top < testbottom Then
                        ' The frame-style rules are the same as in the 12-height check: a
                        ' Non_Symmetric slot excludes W-framed glazing and PowerComm tiles, and
                        ' other slots exclude only S-framed glazing.
                        If cPanel(sl).Type = PanelTypes.Non_Symmetric Then
                            If cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed Then
                                If Not cTile(index).TileFrameStyle = TileFrameStyles.W And Not cTile(index).TileFrameStyle = TileFrameStyles.W Then
                                    Return True
                                End If
                            ElseIf cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                                Return False
                            Else
                                Return True
                            End If
                        Else
                            If cTile(index).Type = TileTypes.Glazed Or cTile(index).Type = TileTypes.Double_Glazed Then
                                If Not cTile(index).TileFrameStyle = TileFrameStyles.S And Not cTile(index).TileFrameStyle = TileFrameStyles.S Then
                                    Return True
                                End If
                            Else
                                Return True
                            End If
                        End If
                    End If
                End If
            End If
        ElseIf cPanel(0).Type = PanelTypes.SegmentedRail Then
            If cPanel(0).panelFrameStyle = PanelFrameStyles.U Then
                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                    ' With frame style U, PowerComm tiles are accepted only when the main panel
                    ' height is PH_66; other tile types pass anywhere in the band.
                    If cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Then
                        If cPanel(0).pHeight = PanelHeights.PH_66 Then
                            Return True
                        Else
                            Return False
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            Else
                ' Frame styles other than U apply the band alone, with no tile-type restriction.
                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                    Return True
                Else
                    Return False
                End If
            End If
        ElseIf cPanel(0).Type = PanelTypes.Segmented Then
            If cPanel(0).pHeight = PanelHeights.PH_42 Then
                If cTile(index).Top >= Tile_Level3 And cTile(index).Top < Tile_Level2 - 3 Then
                    ' For a Segmented panel, frame style U rejects PowerComm tiles in the band and
                    ' other frame styles accept every type.
                    If cPanel(0).panelFrameStyle = PanelFrameStyles.U Then
                        If cTile(index).Type = TileTypes.Metal_PowerComm Or cTile(index).Type = TileTypes.Fabric_PowerComm Or cTile(index).Type = TileTypes.Acoustic_PowerComm Or cTile(index).Type = TileTypes.International_PowerComm Or cTile(index).Type = TileTypes.Wood_PowerComm Or cTile(index).Type = TileTypes.Laminate_PowerComm Or cTile(index).Type = TileTypes.Metal_PowerComm_CW Or cTile(index).Type = TileTypes.Acoustic_PowerComm_CW Or cTile(index).Type = TileTypes.Laminate_PowerComm_CW Then
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        Return True
                    End If
                Else
                    Return False
                End If
            End If
        End If
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    '***Function/Sub*** : Checking Tile placement at 29 height
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Check29HeightTilePlacement(ByVal index As Integer) As Boolean
        ' Frame styles other than X show the base-level message and fail; failures under X return
        ' the default False with no message.
        If (cPanel(0).panelFrameStyle = PanelFrameStyles.X) Then
            ' The PH_30 test runs first, so a SegmentedRail panel of height PH_30 is judged by the
            ' Tile_Level2 rule, not the Tile_Level1 rule.
            If (cPanel(0).pHeight = PanelHeights.PH_30) Then '30 height
                If cTile(index).Top > Tile_Level2 - 3 Then 'back rail of 30 height panel
                    Return True
                End If
            ElseIf cPanel(0).Type = PanelTypes.SegmentedRail Then  'cPanel(0).Type = SegmentedRail
                ' This test has no 3-unit margin. Example: with Tile_Level1 at 200, a Top of 201
                ' passes but 200 fails.
                If cTile(index).Top > Tile_Level1 Then     'top level of segmented Rail
                    Return True
                End If
            End If
        Else
            Status_Text_Icon(StatusBar, "Only can be placed at base level of the Floor Flush Panel.", My.Resources.Button_Red, 0)
            Return False
        End If
    End Function
#Region " Main Menu class "


#End Region


End Class
