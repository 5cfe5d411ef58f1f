''' <summary>
''' A dialog that edits the options of the tile cTile(IntcurrentTile). On load it picks which group
''' to show from the tile's Type and checks the radio buttons that match the tile's stored pattern,
''' glazing finish, power configuration and power location. OK writes the checked buttons back into
''' the same tile, grouped by the same Type values, then refreshes it and closes; Cancel closes
''' without writing. setPowerLocation enables Top and Bottom, or forces one of them, from the tile's
''' Level and TileHeight and from cPanel(0). The EnabledChanged handler unchecks Above and Under
''' whenever either is disabled.
''' </summary>
Public Class frmTileOptions
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The Type groupings here must match those in frmTileOptions_Load so a choice read at load
        ' is written back to the same property. In every branch, if no listed button is checked
        ' the property keeps its old value.
        Select Case cTile(IntcurrentTile).Type
            Case TLEPAD.TileTypes.Architectural, TLEPAD.TileTypes.Architectural_Corridor,
                 TLEPAD.TileTypes.Architectural_FloorFlush, TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                ' Metal architectural tiles offer LouverSolo rather than Louvered, because load
                ' hides optLouvered and shows optLouveredSolo for these types.
                If optLouveredSolo.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.LouverSolo
                ElseIf optDotSolo.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.DotSolo
                ElseIf optSquareSolo.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.SquareSolo
                ElseIf optLargeDot.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.LargeDot
                End If
            Case TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                ' Glazed architectural tiles use the plain Louvered pattern; load shows
                ' optLouvered and hides optLouveredSolo for these types.
                If optLouvered.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.Louvered
                ElseIf optDotSolo.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.DotSolo
                ElseIf optSquareSolo.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.SquareSolo
                ElseIf optLargeDot.Checked Then
                    cTile(IntcurrentTile).Patterns = TLEPAD.TilePatterns.LargeDot
                End If
            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor
                ' Only the glazing finish is saved for plain glazed tiles; their pattern is left
                ' untouched.
                If optClear.Checked Then
                    cTile(IntcurrentTile).GlazingFinish = TLEPAD.GlazingFinishStyles.Clear
                ElseIf optFrost.Checked Then
                    cTile(IntcurrentTile).GlazingFinish = TLEPAD.GlazingFinishStyles.Frost
                End If

            Case TLEPAD.TileTypes.International_PowerComm
                ' The international configuration is saved into InterationalPowerConfiguration, a
                ' separate property from PowerConfiguration, so the two power groups never
                ' overwrite each other.
                If optInternationalPower1.Checked Then
                    cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.PowerCutOut_4_NoComm
                ElseIf optInternationalPower2.Checked Then
                    cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.PowerCutOut_4_1Comm
                ElseIf optInternationalPower3.Checked Then
                    cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.Comm_1_CutOut
                ElseIf optInternationalPower4.Checked Then
                    cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.Power_2_CutOut
                ElseIf optInternationalCALA2Outlet.Checked Then
                    cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.CALA_2Outlet
                ElseIf optInternationalCALA4Outlet.Checked Then
                    cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.CALA_4Outlet
                End If
                ' International tiles store only Top or Bottom, because load disables Above and
                ' Under for them.
                If optTop.Checked Then
                    cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.T
                ElseIf optBottom.Checked Then
                    cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.B
                End If
            ' This list joins the standard, floor-flush and monolithic power types, which load
            ' handles in three separate branches, so they all save the same way.
            Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW, TLEPAD.TileTypes.Wood_PowerComm_FloorFlush,
                 TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Laminate_PowerComm, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush, TLEPAD.TileTypes.Laminate_PowerComm_CW, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW,
                 TLEPAD.TileTypes.Metal_PowerComm_FloorFlush, TLEPAD.TileTypes.Metal_PowerComm_CW, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Monolithic_Acoustic_Power, TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW,
                 TLEPAD.TileTypes.Monolithic_Metal_Power, TLEPAD.TileTypes.Monolithic_Metal_Power_CW, TLEPAD.TileTypes.Monolithic_Wood_Power, TLEPAD.TileTypes.Monolithic_Wood_Power_CW, TLEPAD.TileTypes.Monolithic_Laminate_Power, TLEPAD.TileTypes.Monolithic_Laminate_Power_CW
                If optPower.Checked Then
                    cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.Power
                ElseIf optPower_Comm.Checked Then
                    cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.Power_Comm
                ElseIf optComm.Checked Then
                    cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.Comm
                ElseIf optCALA2Outlet.Checked Then
                    cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.CALA_2Outlet
                ElseIf optCALA4Outlet.Checked Then
                    cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.CALA_4Outlet
                End If
                ' A checked Above or Under button can only reach this chain while it is enabled,
                ' because the EnabledChanged handler unchecks it when it is disabled.
                If optTop.Checked Then
                    cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.T
                ElseIf optBottom.Checked Then
                    cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.B
                ElseIf optAboverWKS.Checked Then
                    cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.A
                ElseIf OptUnderWKS.Checked Then
                    cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.U
                End If
        End Select
        ' Refresh is called once, after every property has been written, so the tile is redrawn
        ' with the full set of changes.
        cTile(IntcurrentTile).Refresh()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each branch shows one option group, sets the form height to fit it, and then checks buttons
    ''' from the tile's stored values. The order matters because the helpers test the Enabled state
    ''' set just before they run.
    ''' </summary>
    Private Sub frmTileOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case cTile(IntcurrentTile).Type
            Case TLEPAD.TileTypes.Architectural, TLEPAD.TileTypes.Architectural_Corridor, TLEPAD.TileTypes.Architectural_FloorFlush, TLEPAD.TileTypes.Architectural_FloorFlush_Corridor
                ' Metal architectural tiles show the pattern group with the metal images copied
                ' into the shared picture boxes. All four patterns are offered, which is why the
                ' form is taller here (313) than for glazing patterns (260).
                grpPattern.Visible = True
                grpGlazedFinish.Visible = False
                grpPower.Visible = False
                grpPattern.Text = "Metal Pattern"
                picLouvered.Image = picMetalLouvered1.Image
                picSquareSolo.Image = picMetalSquareSolo1.Image
                picDotSolo.Image = picMetalDotSolo1.Image
                picLargeDot.Image = picMetalLargeDot1.Image
                optLouvered.Visible = False
                optLouveredSolo.Visible = True
                picLargeDot.Visible = True
                optLargeDot.Visible = True
                Me.Height = 313
                SetPatternOptions()

            ' Glazed architectural tiles reuse the same picture boxes with glazing images. Large
            ' dot is hidden, so three patterns are offered.
            Case TLEPAD.TileTypes.Architectural_Glazed, TLEPAD.TileTypes.Architectural_Glazed_Corridor, TLEPAD.TileTypes.Double_Architectural_Glazed, TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor
                grpPattern.Visible = True
                optLouveredSolo.Visible = False
                optLouvered.Visible = True
                grpGlazedFinish.Visible = False
                grpPattern.Text = "Glazing Pattern"
                picLouvered.Image = picGlazeLouvered1.Image
                picSquareSolo.Image = picGlazeSquareSolo1.Image
                picDotSolo.Image = picGlazeDotSolo1.Image
                picLargeDot.Visible = False
                optLargeDot.Visible = False
                grpPower.Visible = False
                Me.Height = 260
                SetPatternOptions()
            ' Plain glazed tiles only choose a finish. SetGlazingFinishOptions falls back to
            ' Clear, so one button is always checked.
            Case TLEPAD.TileTypes.Glazed, TLEPAD.TileTypes.Glazed_Corridor, TLEPAD.TileTypes.Double_Glazed, TLEPAD.TileTypes.Double_Glazed_Corridor
                grpPattern.Visible = False
                grpGlazedFinish.Visible = True
                grpPower.Visible = False
                SetGlazingFinishOptions()
                Me.Height = 215
            Case TLEPAD.TileTypes.International_PowerComm
                ' If the stored configuration matches none of these, no international button is
                ' checked and OK keeps the old value.
                If cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.PowerCutOut_4_NoComm Then
                    optInternationalPower1.Checked = True
                ElseIf cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.PowerCutOut_4_1Comm Then
                    optInternationalPower2.Checked = True
                ElseIf cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.Comm_1_CutOut Then
                    optInternationalPower3.Checked = True
                ElseIf cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.Power_2_CutOut Then
                    optInternationalPower4.Checked = True
                ElseIf cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.CALA_2Outlet Then
                    optInternationalCALA2Outlet.Checked = True
                ElseIf cTile(IntcurrentTile).InterationalPowerConfiguration = TLEPAD.InternationalPowerConfigurations.CALA_4Outlet Then
                    optInternationalCALA4Outlet.Checked = True
                End If
                If cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.B Then
                    optBottom.Checked = True
                ElseIf cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.T Then
                    optTop.Checked = True
                End If
                ' The international group replaces the standard power group; SetPowerOption is not
                ' called for this type, so powerConfig has to be hidden here.
                powerConfig.Visible = False
                grpPattern.Visible = False
                grpGlazedFinish.Visible = False
                internationalConfig.Visible = True
                grpPower.Visible = True
                fraPowerloaction.Visible = True
                ' Disabling Above and Under raises EnabledChanged, which unchecks them, so only
                ' Top or Bottom can be saved.
                optAboverWKS.Enabled = False
                OptUnderWKS.Enabled = False
                optTop.Enabled = True
                optBottom.Enabled = True
                ' setPowerLocation runs after the stored Top or Bottom is checked, so when it
                ' forces Top for the tile's level, height and panel, that overrides the stored
                ' value.
                setPowerLocation()
            Case TLEPAD.TileTypes.Acoustic_PowerComm, TLEPAD.TileTypes.Fabric_PowerComm, TLEPAD.TileTypes.Wood_PowerComm, TLEPAD.TileTypes.Metal_PowerComm, TLEPAD.TileTypes.Acoustic_PowerComm_CW, TLEPAD.TileTypes.Laminate_PowerComm,
                 TLEPAD.TileTypes.Laminate_PowerComm_CW, TLEPAD.TileTypes.Metal_PowerComm_CW
                ' Above and Under are disabled before SetPowerOption runs, so a stored A or U
                ' location checks nothing. setPowerLocation then decides which of Top and Bottom
                ' is allowed.
                optAboverWKS.Enabled = False
                OptUnderWKS.Enabled = False
                SetPowerOption()
                setPowerLocation()
            Case TLEPAD.TileTypes.Monolithic_Acoustic_Power, TLEPAD.TileTypes.Monolithic_Acoustic_Power_CW, TLEPAD.TileTypes.Monolithic_Metal_Power, TLEPAD.TileTypes.Monolithic_Metal_Power_CW,
                 TLEPAD.TileTypes.Monolithic_Wood_Power, TLEPAD.TileTypes.Monolithic_Wood_Power_CW, TLEPAD.TileTypes.Monolithic_Laminate_Power, TLEPAD.TileTypes.Monolithic_Laminate_Power_CW
                ' Monolithic tiles allow Above and Under. At TH_45 Top is disabled, and a stored T
                ' is changed to B directly on the tile, so the tile keeps B even if the dialog is
                ' cancelled.
                optAboverWKS.Enabled = True
                OptUnderWKS.Enabled = True
                If cTile(IntcurrentTile).TileHeight = TLEPAD.TileHeights.TH_45 Then
                    optTop.Enabled = False
                    If cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.T Then
                        cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.B
                    End If
                Else
                    optTop.Enabled = True
                End If
                SetPowerOption()
            Case TLEPAD.TileTypes.Wood_PowerComm_FloorFlush, TLEPAD.TileTypes.Wood_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush, TLEPAD.TileTypes.Laminate_PowerComm_FloorFlush_CW, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush, TLEPAD.TileTypes.Metal_PowerComm_FloorFlush_CW
                ' For floor-flush tiles the height decides which locations are allowed. For
                ' example, TH_41 enables all four, while TH_50 drops Top and moves a stored T to B
                ' on the tile. Heights not listed leave the Enabled states as they are.
                Select Case cTile(IntcurrentTile).TileHeight
                    Case TLEPAD.TileHeights.TH_20, TLEPAD.TileHeights.TH_29, TLEPAD.TileHeights.TH_35
                        optAboverWKS.Enabled = False
                        OptUnderWKS.Enabled = False
                        optTop.Enabled = True
                    Case TLEPAD.TileHeights.TH_41
                        optAboverWKS.Enabled = True
                        OptUnderWKS.Enabled = True
                        optTop.Enabled = True
                    Case TLEPAD.TileHeights.TH_50
                        optAboverWKS.Enabled = True
                        OptUnderWKS.Enabled = True
                        optTop.Enabled = False
                        If cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.T Then
                            cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.B
                        End If

                End Select
                ' setPowerLocation is not called for floor-flush or monolithic tiles, so their Top
                ' and Bottom states come only from the height rules above.
                SetPowerOption()
            ' Any other type leaves every group as set in the designer, and OK saves nothing for
            ' it.
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Limits Top and Bottom from the tile's Level and TileHeight and from cPanel(0)'s frame style,
    ''' type and height. When a branch forces a choice it also checks that button, replacing
    ''' whatever was checked from the stored value.
    ''' </summary>
    Private Sub setPowerLocation()
        ' Level 1 depends on the panel frame style. Style D leaves both buttons as they were, W
        ' and X allow both, and E forces Top.
        If cTile(IntcurrentTile).Level = 1 Then
            Select Case cPanel(0).panelFrameStyle
                Case cTLEPanel.PanelFrameStyles.D
                Case cTLEPanel.PanelFrameStyles.U
                    ' Only a Standard panel of PH_36 holding a TH_30 tile forces Bottom; other
                    ' U-frame combinations allow both.
                    If cPanel(0).Type = cTLEPanel.PanelTypes.Standard Then
                        If cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_36 And cTile(IntcurrentTile).TileHeight = TLEPAD.TileHeights.TH_30 Then
                            optBottom.Enabled = True
                            optBottom.Checked = True
                            optTop.Enabled = False
                        Else
                            optBottom.Enabled = True
                            optTop.Enabled = True
                        End If
                    Else
                        optBottom.Enabled = True
                        optTop.Enabled = True
                    End If
                Case cTLEPanel.PanelFrameStyles.W, cTLEPanel.PanelFrameStyles.X
                    optBottom.Enabled = True
                    optTop.Enabled = True
                Case cTLEPanel.PanelFrameStyles.E
                    optBottom.Enabled = False
                    optTop.Enabled = True
                    optTop.Checked = True
            End Select
        ElseIf cTile(IntcurrentTile).Level = 2 Then
            ' At level 2, TH_24 and TH_36 allow both. TH_30 allows both only on Segmented or
            ' SegmentedRail panels. For example, a TH_30 tile on a Standard panel gets Bottom
            ' disabled and Top checked.
            If (cTile(IntcurrentTile).TileHeight = TLEPAD.TileHeights.TH_24 Or cTile(IntcurrentTile).TileHeight = TLEPAD.TileHeights.TH_36) Then
                optBottom.Enabled = True
                optTop.Enabled = True
            ElseIf cTile(IntcurrentTile).TileHeight = TLEPAD.TileHeights.TH_30 Then
                If cPanel(0).Type = cTLEPanel.PanelTypes.Segmented Or cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
                    optBottom.Enabled = True
                    optTop.Enabled = True
                Else
                    optBottom.Enabled = False
                    optTop.Checked = True
                    optTop.Enabled = True
                End If

            Else
                optBottom.Enabled = False
                optTop.Checked = True
                optTop.Enabled = True
            End If
        ElseIf cTile(IntcurrentTile).Level = 3 Then
            ' At level 3 only TH_36 allows Bottom; every other height forces Top.
            If cTile(IntcurrentTile).TileHeight = TLEPAD.TileHeights.TH_36 Then
                optBottom.Enabled = True
                optTop.Enabled = True
            Else
                optBottom.Enabled = False
                optTop.Checked = True
                optTop.Enabled = True
            End If
        Else
            ' Any level other than 1, 2 or 3 forces Top.
            optBottom.Enabled = False
            optTop.Checked = True
            optTop.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Checks the standard power configuration and location buttons from the tile, then shows the
    ''' standard power group in place of the international and pattern groups. If the stored
    ''' configuration matches none of these, no configuration button is checked and OK keeps the old
    ''' value.
    ''' </summary>
    Private Sub SetPowerOption()
        If cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.Power Then
            optPower.Checked = True
        ElseIf cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.Power_Comm Then
            optPower_Comm.Checked = True
        ElseIf cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.Comm Then
            optComm.Checked = True
        ElseIf cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.CALA_2Outlet Then
            optCALA2Outlet.Checked = True
        ElseIf cTile(IntcurrentTile).PowerConfiguration = TLEPAD.PowerConfigurations.CALA_4Outlet Then
            optCALA4Outlet.Checked = True
        End If
        ' Above and Under are checked only while enabled, because the EnabledChanged handler
        ' fires only when Enabled changes and would not undo the check.
        If cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.A And optAboverWKS.Enabled Then
            optAboverWKS.Checked = True
        ElseIf cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.U And OptUnderWKS.Enabled Then
            OptUnderWKS.Checked = True
        ElseIf cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.B Then
            optBottom.Checked = True
        ElseIf cTile(IntcurrentTile).PowerLocation = TLEPAD.PowerLocations.T Then
            optTop.Checked = True
        End If
        ' The caller must set the Enabled states of Above and Under before calling this method,
        ' because the location tests above depend on them.
        powerConfig.Visible = True
        fraPowerloaction.Visible = True
        internationalConfig.Visible = False
        grpPower.Visible = True
        grpPattern.Visible = False
        grpGlazedFinish.Visible = False
    End Sub
    Private Sub SetPatternOptions()
        ' If the stored pattern is not one of these, no button is checked and OK leaves Patterns
        ' unchanged.
        Select Case cTile(IntcurrentTile).Patterns
            Case TLEPAD.TilePatterns.Louvered
                optLouvered.Checked = True
            Case TLEPAD.TilePatterns.DotSolo
                optDotSolo.Checked = True
            Case TLEPAD.TilePatterns.LargeDot
                optLargeDot.Checked = True
            Case TLEPAD.TilePatterns.SquareSolo
                optSquareSolo.Checked = True
            Case TLEPAD.TilePatterns.LouverSolo
                optLouveredSolo.Checked = True
        End Select
    End Sub
    Private Sub SetGlazingFinishOptions()
        ' Any value other than Frost, including an unset one, checks Clear, so pressing OK on such
        ' a tile saves Clear.
        Select Case cTile(IntcurrentTile).GlazingFinish
            Case TLEPAD.GlazingFinishStyles.Clear
                optClear.Checked = True
            Case TLEPAD.GlazingFinishStyles.Frost
                optFrost.Checked = True
            Case Else
                optClear.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves both buttons and tests both on each call, so it does not matter which
    ''' button raised the event. Unchecking a disabled button keeps it out of OK's location chain
    ''' and out of the value shown to the user.
    ''' </summary>
    Private Sub optAboverWKS_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAboverWKS.EnabledChanged, OptUnderWKS.EnabledChanged
        If optAboverWKS.Enabled = False Then
            optAboverWKS.Checked = False
        End If
        If OptUnderWKS.Enabled = False Then
            OptUnderWKS.Checked = False
        End If
    End Sub
End Class
