' Lets the user view and change the power and communication options of the tile at
' cTile(IntcurrentTile). On load, the tile's stored enum values are mapped onto radio buttons. The
' tile's Type, and for some types its TileHeight, decides which option groups sit in front and
' which buttons are enabled. OK maps the checked buttons back onto the same tile fields, grouped
' by the same type families, then calls SetUpCALA and closes; Cancel closes without writing
' anything. The EnabledChanged handlers and EnsureEnabledVerticalSelection keep the vertical
' choice on an enabled button, so Load sets checks first, then adjusts enabling, then calls the
' helper.
Option Explicit On

Public Class frmPowerOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Reads the current tile into the form; it does not write anything back to the tile.
    ''' </summary>
    Private Sub frmPowerOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts from everything enabled so that the type and height branches below only need to
        ' switch off what a tile type does not allow.
        bntCancel.Enabled = True
        grpIntPower.Enabled = True
        grpPower.Enabled = True
        grpVertOritation.Enabled = True
        optTop.Enabled = True
        optBottom.Enabled = True
        optFlush.Enabled = True

        Dim currentTile As TDIPAD = cTile(IntcurrentTile)

        ' The six UAE power types (standard and international) use the FD horizontal orientation
        ' set, so that group is raised above its sibling controls; every other type gets the plain
        ' horizontal group on top.
        If currentTile.Type = TDIPAD.TileTypes.MetalPower_UAELCM Or currentTile.Type = TDIPAD.TileTypes.SolidPower_UAECL Or currentTile.Type = TDIPAD.TileTypes.TackablePower_UAELCF Or currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UAELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UAEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UAELIF Then
            grpHOritationFD.BringToFront()
        Else
            grpHOritation.BringToFront()
        End If

        'load what kind of grp is active
        If currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UNELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UNEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UNELIF Or currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UAELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UAEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UAELIF Then
            ' The six international types get the cut-out group and lose the duplex group; all
            ' other types get the reverse, so only one of the two outlet groups is ever enabled
            ' after load.
            grpIntPower.BringToFront()
            grpIntPower.Enabled = True
            grpPower.Enabled = False
        Else
            grpPower.BringToFront()
            grpPower.Enabled = True
            grpIntPower.Enabled = False
        End If

        'load Power Outlet configuration
        Select Case currentTile.PowerOutletConfiguration
            ' A stored value that matches no case leaves every button in this group as the
            ' designer set it; the same holds for each Select Case below.
            Case TDIPAD.PowerOutletConfigurations.One_DulplexOutletPlusVDM
                opt1duplex.Checked = True

            Case TDIPAD.PowerOutletConfigurations.Two_DulplexOutletPlusVDM
                opt2duplex.Checked = True
        End Select

        'load international power cut outs
        Select Case currentTile.InternationalPowerCutOut
            Case TDIPAD.InternationalPowerCutOuts.Four_Cut_Out
                optInt4.Checked = True

            Case TDIPAD.InternationalPowerCutOuts.Two_Cut_Out
                optInt2.Checked = True

            Case TDIPAD.InternationalPowerCutOuts.Two_Cut_Out_One_Data
                optInt3.Checked = True

            Case TDIPAD.InternationalPowerCutOuts.CALA_2Outlet
                optInternationalCALA2Outlet.Checked = True

            Case TDIPAD.InternationalPowerCutOuts.CALA_4Outlet
                optInternationalCALA4Outlet.Checked = True
        End Select

        'loads Horizontal orientation
        Select Case currentTile.PowerCommHrOrientation
            ' Sets the plain horizontal buttons from PowerCommHrOrientation for every type, even
            ' UAE types whose FD group is the one in front.
            Case TDIPAD.PowerCommOrientations.B
                optBoth.Checked = True
            Case TDIPAD.PowerCommOrientations.L
                optLeft.Checked = True
            Case TDIPAD.PowerCommOrientations.R
                optRight.Checked = True
            Case TDIPAD.PowerCommOrientations.C
                optCentered.Checked = True

            Case TDIPAD.PowerCommOrientations.D
                optCenteredLR.Checked = True

            Case TDIPAD.PowerCommOrientations.E
                optCenteredL.Checked = True

            Case TDIPAD.PowerCommOrientations.F
                optCenteredR.Checked = True
        End Select

        'INPUT TILE IS IN THE GRP AND NOT IN GRd
        If currentTile.Type = TDIPAD.TileTypes.MetalPower_UNELCM Or currentTile.Type = TDIPAD.TileTypes.SolidPower_UNECL Or currentTile.Type = TDIPAD.TileTypes.TackablePower_UNELCF Then
            ' Standard UNE power tiles may use all three centered variants. UNE base feeds may use
            ' centered-left and centered-right but not both, matching the six choices OK reads for
            ' them. Every other type gets none of the three. Disabling here does not clear a check
            ' already set above.
            optCenteredL.Enabled = True
            optCenteredR.Enabled = True
            optCenteredLR.Enabled = True
        ElseIf currentTile.Type = TDIPAD.TileTypes.FabricBaseFeed_UNELFB Or currentTile.Type = TDIPAD.TileTypes.MetalBaseFeed_UNELMB Then
            optCenteredL.Enabled = True
            optCenteredR.Enabled = True
            optCenteredLR.Enabled = False
        Else
            optCenteredL.Enabled = False
            optCenteredR.Enabled = False
            optCenteredLR.Enabled = False
        End If

        'power comm vertical orientation
        Select Case currentTile.VertPowerCommOrientation
            ' These checks are placed before the height rules below on purpose; if a rule then
            ' disables the checked Top or Bottom button, its EnabledChanged handler clears the
            ' check.
            Case TDIPAD.VertPowerCommOrientations.T
                optTop.Checked = True
            Case TDIPAD.VertPowerCommOrientations.B
                optBottom.Checked = True
            Case TDIPAD.VertPowerCommOrientations.F
                optFlush.Checked = True
        End Select

        'load horizPowerCommOrientation
        Select Case currentTile.PowerCommOrientationFD
            ' Sets the FD horizontal buttons from PowerCommOrientationFD for every type, whichever
            ' group is in front.
            Case TDIPAD.PowerCommOrientationsFD.CL
                optRightCentLeft_FD.Checked = True
            Case TDIPAD.PowerCommOrientationsFD.CR
                optleftCentRight_FD.Checked = True
            Case TDIPAD.PowerCommOrientationsFD.LC
                optLeftCent_FD.Checked = True
            Case TDIPAD.PowerCommOrientationsFD.LL
                optLeft_FD.Checked = True
            Case TDIPAD.PowerCommOrientationsFD.LR
                optBothLeftRight_FD.Checked = True
            Case TDIPAD.PowerCommOrientationsFD.RC
                optRightCenter_FD.Checked = True
            Case TDIPAD.PowerCommOrientationsFD.RR
                optRight_FD.Checked = True
        End Select

        Select Case currentTile.Type
            Case TDIPAD.TileTypes.MetalPower_UNELCM, TDIPAD.TileTypes.MetalPowerInt_UNELIM, TDIPAD.TileTypes.TackablePower_UNELCF, TDIPAD.TileTypes.TackablePowerInt_UNELIF, TDIPAD.TileTypes.SolidPower_UNECL, TDIPAD.TileTypes.SolidPowerInt_UNEIL
                ' Vertical choices for UNE power tiles depend on height. For example, TH_7, TH_35
                ' and TH_37 allow only Bottom; TH_28 and TH_27 allow Flush and Top; TH_41 allows
                ' only Flush. A height not listed here keeps all three enabled from the start of
                ' Load.
                Select Case currentTile.TileHeight
                    Case TDIPAD.TileHeights.TH_21, TDIPAD.TileHeights.TH_22, TDIPAD.TileHeights.TH_13
                        optTop.Enabled = True
                        optBottom.Enabled = True
                        optFlush.Enabled = False
                    Case TDIPAD.TileHeights.TH_7
                        optBottom.Enabled = True
                        optTop.Enabled = False
                        optFlush.Enabled = False
                    Case TDIPAD.TileHeights.TH_35, TDIPAD.TileHeights.TH_37
                        optBottom.Enabled = True
                        optTop.Enabled = False
                        optFlush.Enabled = False
                    Case TDIPAD.TileHeights.TH_28, TDIPAD.TileHeights.TH_27
                        optFlush.Enabled = True
                        optTop.Enabled = True
                        optBottom.Enabled = False
                    Case TDIPAD.TileHeights.TH_41
                        optFlush.Enabled = True
                        optTop.Enabled = False
                        optBottom.Enabled = False
                End Select

            ' UAE power tiles allow Top and Bottom but never Flush, whatever their height.
            Case TDIPAD.TileTypes.MetalPowerInt_UAELIM, TDIPAD.TileTypes.MetalPower_UAELCM, TDIPAD.TileTypes.TackablePowerInt_UAELIF, TDIPAD.TileTypes.TackablePower_UAELCF, TDIPAD.TileTypes.SolidPower_UAECL, TDIPAD.TileTypes.SolidPowerInt_UAEIL
                optTop.Enabled = True
                optBottom.Enabled = True
                optFlush.Enabled = False
            Case TDIPAD.TileTypes.FabricBaseFeed_UAELFB
                ' The UAE fabric base feed has both outlet groups, the vertical group, and the
                ' Both and Centered choices switched off.
                grpIntPower.Enabled = False
                grpPower.Enabled = False
                grpVertOritation.Enabled = False
                optBoth.Enabled = False
                optCentered.Enabled = False
            Case TDIPAD.TileTypes.MetalBaseFeed_UAELMB, TDIPAD.TileTypes.MetalBaseFeed_UNELMB, TDIPAD.TileTypes.FabricBaseFeed_UNELFB
                ' The other base feeds lose the same groups and Both, but Centered stays
                ' available.
                grpIntPower.Enabled = False
                grpPower.Enabled = False
                grpVertOritation.Enabled = False
                optBoth.Enabled = False
                optCentered.Enabled = True
        End Select

        ' Must run after every enabling step above, so the fallback choice lands on a button that
        ' is still enabled.
        EnsureEnabledVerticalSelection()
        ' Only drops the local reference; the tile itself stays in cTile.
        currentTile = Nothing
    End Sub

    Private Sub bntCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntCancel.Click
        ' Closes without touching the tile, so any radio changes made in the dialog are discarded.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes the checked buttons back to the current tile. Each If chain below takes the first
    ''' checked button in its order; if none is checked, that tile field keeps its old value.
    ''' </summary>
    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click
        ' Looks up the tile again rather than keeping the one from Load, because Load released its
        ' local reference.
        Dim currentTile As TDIPAD = cTile(IntcurrentTile)

        'load international power cut outs, set the number of outlets
        If currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UNELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UNEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UNELIF Or currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UAELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UAEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UAELIF Then
            ' The international types read only the cut-out buttons and the standard power types
            ' read only the duplex buttons. Base feeds match neither branch, so neither outlet
            ' field is written for them.
            If optInt2.Checked = True Then
                currentTile.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.Two_Cut_Out
            ElseIf optInt3.Checked Then
                currentTile.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.Two_Cut_Out_One_Data

            ElseIf optInt4.Checked Then
                currentTile.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.Four_Cut_Out
            ElseIf optInternationalCALA2Outlet.Checked Then
                currentTile.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.CALA_2Outlet
            ElseIf optInternationalCALA4Outlet.Checked Then
                currentTile.InternationalPowerCutOut = TDIPAD.InternationalPowerCutOuts.CALA_4Outlet
            End If
        ElseIf currentTile.Type = TDIPAD.TileTypes.MetalPower_UNELCM Or currentTile.Type = TDIPAD.TileTypes.SolidPower_UNECL Or currentTile.Type = TDIPAD.TileTypes.TackablePower_UNELCF Or currentTile.Type = TDIPAD.TileTypes.MetalPower_UAELCM Or currentTile.Type = TDIPAD.TileTypes.SolidPower_UAECL Or currentTile.Type = TDIPAD.TileTypes.TackablePower_UAELCF Then
            If opt1duplex.Checked = True Then
                currentTile.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.One_DulplexOutletPlusVDM
            ElseIf opt2duplex.Checked Then
                currentTile.PowerOutletConfiguration = TDIPAD.PowerOutletConfigurations.Two_DulplexOutletPlusVDM
            End If
        End If

        ' International UNE tiles and the two UAE base feeds store only Both, Left, Right or
        ' Centered; a checked centered variant is ignored for them.
        If currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UNELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UNEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UNELIF Or currentTile.Type = TDIPAD.TileTypes.FabricBaseFeed_UAELFB Or currentTile.Type = TDIPAD.TileTypes.MetalBaseFeed_UAELMB Then
            If optBoth.Checked = True Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.B
            ElseIf optLeft.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.L
            ElseIf optRight.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.R
            ElseIf optCentered.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.C
            End If
        ElseIf currentTile.Type = TDIPAD.TileTypes.MetalPower_UNELCM Or currentTile.Type = TDIPAD.TileTypes.SolidPower_UNECL Or currentTile.Type = TDIPAD.TileTypes.TackablePower_UNELCF Then
            ' Standard UNE power tiles may store all seven horizontal values, including D, E and F
            ' from the centered variants that Load enabled only for them.
            If optBoth.Checked = True Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.B
            ElseIf optLeft.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.L
            ElseIf optRight.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.R
            ElseIf optCentered.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.C
            ElseIf optCenteredL.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.E
            ElseIf optCenteredR.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.F
            ElseIf optCenteredLR.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.D
            End If
        ElseIf currentTile.Type = TDIPAD.TileTypes.FabricBaseFeed_UNELFB Or currentTile.Type = TDIPAD.TileTypes.MetalBaseFeed_UNELMB Then
            ' UNE base feeds store six values. Centered-left-and-right is absent here, just as
            ' Load disabled it for these types.
            If optBoth.Checked = True Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.B
            ElseIf optLeft.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.L
            ElseIf optRight.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.R
            ElseIf optCentered.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.C
            ElseIf optCenteredL.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.E
            ElseIf optCenteredR.Checked Then
                currentTile.PowerCommHrOrientation = TDIPAD.PowerCommOrientations.F
            End If

        ElseIf currentTile.Type = TDIPAD.TileTypes.MetalPower_UAELCM Or currentTile.Type = TDIPAD.TileTypes.SolidPower_UAECL Or currentTile.Type = TDIPAD.TileTypes.TackablePower_UAELCF Or currentTile.Type = TDIPAD.TileTypes.MetalPowerInt_UAELIM Or currentTile.Type = TDIPAD.TileTypes.SolidPowerInt_UAEIL Or currentTile.Type = TDIPAD.TileTypes.TackablePowerInt_UAELIF Then
            ' UAE power tiles, both standard and international, store their horizontal choice in
            ' PowerCommOrientationFD rather than PowerCommHrOrientation.
            If optRightCentLeft_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.CL
            ElseIf optleftCentRight_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.CR
            ElseIf optLeftCent_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.LC
            ElseIf optLeft_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.LL
            ElseIf optBothLeftRight_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.LR
            ElseIf optRightCenter_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.RC
            ElseIf optRight_FD.Checked Then
                currentTile.PowerCommOrientationFD = TDIPAD.PowerCommOrientationsFD.RR
            End If
        End If

        'power comm vertical orientation
        If optTop.Checked = True Then
            ' Written for every tile type, including base feeds whose vertical group Load
            ' disabled. Top wins over Bottom, and Bottom over Flush, if more than one is checked.
            currentTile.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.T
        ElseIf optBottom.Checked Then
            currentTile.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.B
        ElseIf optFlush.Checked Then
            currentTile.VertPowerCommOrientation = TDIPAD.VertPowerCommOrientations.F
        End If

        ' Called only after all the fields above are set, so it works from the values just chosen.
        currentTile.SetUpCALA()
        currentTile = Nothing
        Me.Close()
    End Sub

    Private Sub optBottom_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBottom.EnabledChanged
        ' Clears the check whenever Bottom becomes disabled, so Load's height rules cannot leave a
        ' disallowed stored value selected.
        If optBottom.Enabled = False Then optBottom.Checked = False
    End Sub

    Private Sub optTop_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTop.EnabledChanged
        ' Does the same for Top. Flush has no such handler, so a disabled Flush keeps its check
        ' until EnsureEnabledVerticalSelection replaces it.
        If optTop.Enabled = False Then optTop.Checked = False
    End Sub

    ''' <summary>
    ''' Picks a fallback when none of the three vertical buttons is both checked and enabled,
    ''' preferring Flush, then Top, then Bottom. For example, a stored Top on a TH_7 UNE tile is
    ''' checked, then cleared when Top is disabled. Flush is disabled too, so Bottom is checked. If
    ''' all three are disabled, nothing is changed.
    ''' </summary>
    Private Sub EnsureEnabledVerticalSelection()
        If (optTop.Checked And optTop.Enabled) = False _
        And (optBottom.Checked And optBottom.Enabled) = False _
        And (optFlush.Checked And optFlush.Enabled) = False Then
            If optFlush.Enabled = True Then
                optFlush.Checked = True
            ElseIf optTop.Enabled = True Then
                optTop.Checked = True
            ElseIf optBottom.Enabled = True Then
                optBottom.Checked = True
            End If
        End If
    End Sub
End Class
