' Lays out the panel builder form's design area for the current panel stack. It swaps
' example-frame images, positions the inside and outside panel frames, the mounting markers and
' the height labels, and resizes the surrounding container. It also copies outside tiles to the
' inside face, validates a project file before loading, and picks the tab that matches a panel
' type. The methods share the form's cPanel and cTile arrays, where cPanel(0) holds the base
' panel's type and height and later entries hold stacked add-ons. SetPanelFrameHeights ends by
' calling SetupPanelLevel and setting newType, so it must run after cPanel(index) is filled in.
Imports SelreBex.v8.cComm
Imports System.IO
Imports System.Configuration
Imports DragButtonLib.v8

Partial Public Class frmPanelBuilder

	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Sets the _1 image resource on the example control that matches the base panel's height, or
	''' the top add-on's height for symmetric and non-symmetric types. Raceway and any height not
	''' listed leave every image as it was.
	''' </summary>
	Private Sub SetExFrameImage(ByVal pnlType As cTLEPanel.PanelTypes)

		If pnlType <> cTLEPanel.PanelTypes.Raceway Then
			If pnlType = cTLEPanel.PanelTypes.Standard Then
				Select Case cPanel(0).pHeight
					Case cTLEPanel.PanelHeights.PH_30
						Ex_Standard(4).Image = My.Resources.Standard30_1

					Case cTLEPanel.PanelHeights.PH_36
						Ex_Standard(0).Image = My.Resources.Standard36_1

					Case cTLEPanel.PanelHeights.PH_42
						Ex_Standard(1).Image = My.Resources.Standard42_1

					Case cTLEPanel.PanelHeights.PH_51
						Ex_Standard(2).Image = My.Resources.Standard51_1

					Case cTLEPanel.PanelHeights.PH_66
						Ex_Standard(3).Image = My.Resources.Standard66_1
				End Select
			ElseIf pnlType = cTLEPanel.PanelTypes.Segmented Then
				Select Case cPanel(0).pHeight
					Case cTLEPanel.PanelHeights.PH_30
						Ex_Segmented(4).Image = My.Resources.Segmented30_1

					Case cTLEPanel.PanelHeights.PH_36
						Ex_Segmented(0).Image = My.Resources.Segmented36_1

					Case cTLEPanel.PanelHeights.PH_42
						Ex_Segmented(1).Image = My.Resources.Segmented42_1

					Case cTLEPanel.PanelHeights.PH_51
						Ex_Segmented(2).Image = My.Resources.Segmented51_1

					Case cTLEPanel.PanelHeights.PH_66
						Ex_Segmented(3).Image = My.Resources.Segmented66_1
				End Select
			ElseIf pnlType = cTLEPanel.PanelTypes.SegmentedRail Then
				Select Case cPanel(0).pHeight
					Case cTLEPanel.PanelHeights.PH_36
						Ex_SegmentedRail(0).Image = My.Resources.SegmentedRail36_1

					Case cTLEPanel.PanelHeights.PH_42
						Ex_SegmentedRail(1).Image = My.Resources.SegmentedRail42_1

					Case cTLEPanel.PanelHeights.PH_51
						Ex_SegmentedRail(2).Image = My.Resources.SegmentedRail51_1

					Case cTLEPanel.PanelHeights.PH_66
						Ex_SegmentedRail(3).Image = My.Resources.SegmentedRail66_1
				End Select
			ElseIf pnlType = cTLEPanel.PanelTypes.Semi_Segmented Then
				Ex_Semi_Segmented3.Image = My.Resources.Semi_Segmented66_1

			ElseIf pnlType = cTLEPanel.PanelTypes.Door Then
				Ex_Door.Image = My.Resources.door_81_1

			ElseIf pnlType = cTLEPanel.PanelTypes.Non_Symmetric Then
				' Add-on types read the height of the topmost stacked panel.
				' cPanel(0).StackOnCount is used as its index, so it must not exceed the array
				' bounds.
				Select Case cPanel(cPanel(0).StackOnCount).pHeight
					Case cTLEPanel.PanelHeights.PHA_15
						Ex_AddFrame(0).Image = My.Resources.Add_On_15_1

					Case cTLEPanel.PanelHeights.PHA_12
						Ex_AddFrame(8).Image = My.Resources.Add_On_15_1

					Case cTLEPanel.PanelHeights.PHA_9
						Ex_AddFrame(11).Image = My.Resources.Add_On_6_1

					Case cTLEPanel.PanelHeights.PHA_24
						Ex_AddFrame(1).Image = My.Resources.Add_On_24_1

					Case cTLEPanel.PanelHeights.PHA_21
						Ex_AddFrame(9).Image = My.Resources.Add_On_24_1

					Case cTLEPanel.PanelHeights.PHA_30
						Ex_AddFrame(2).Image = My.Resources.Add_On_30_1
				End Select
			ElseIf pnlType = cTLEPanel.PanelTypes.Symmetric Then
				Select Case cPanel(cPanel(0).StackOnCount).pHeight
					Case cTLEPanel.PanelHeights.PHA_15
						Ex_AddFrame(3).Image = My.Resources.Add_On_15_1

					Case cTLEPanel.PanelHeights.PHA_9
						Ex_AddFrame(10).Image = My.Resources.Add_On_6_1

					Case cTLEPanel.PanelHeights.PHA_12
						Ex_AddFrame(6).Image = My.Resources.Add_On_15_1

					Case cTLEPanel.PanelHeights.PHA_24
						Ex_AddFrame(4).Image = My.Resources.Add_On_24_1

					Case cTLEPanel.PanelHeights.PHA_21
						Ex_AddFrame(7).Image = My.Resources.Add_On_24_1

					Case cTLEPanel.PanelHeights.PHA_30
						Ex_AddFrame(5).Image = My.Resources.Add_On_30_1
				End Select
			End If
		End If

	End Sub

	''' <summary>
	''' Places the three top-trim controls so that each one's bottom edge sits one pixel above
	''' newTop. For example, newTop 200 with a 20-high label gives Top 179. Only the two labels are
	''' made visible here.
	''' </summary>
	Private Sub SetTopTrim(ByVal newTop As Integer)


		lblTopTrim.Top = newTop - lblTopTrim.Height - 1
		lblTopTrimText.Top = newTop - lblTopTrimText.Height - 1
		picTopTrimOption.Top = newTop - picTopTrimOption.Height - 1

		lblTopTrim.Visible = True
		lblTopTrimText.Visible = True

	End Sub

	''' <summary>
	''' Sizes and positions the inside and outside frame for slot index at height PnlHeight, where
	''' the enum value is used directly as a pixel count. It then updates the mounting markers, the
	''' height labels and the container pnlType. pnlType's new Top is worked out so that its bottom
	''' edge stays where it was.
	''' </summary>
	Private Sub SetPanelFrameHeights(ByVal index As Integer, ByVal PnlHeight As cTLEPanel.PanelHeights)

		Dim newTop As Integer

		cPanel(index).Visible = True
		pnlType.Visible = True

		'calculate maximum allowable height for panel frame and panel/raceway placement
		If (cPanel(0).Type = cTLEPanel.PanelTypes.Door) Then
			' The inner subtraction cancels pnlType.Height, so this reduces to raceway Top plus
			' raceway Height. For example, Top 300 and Height 40 give 340 here, while other types
			' get 300.
			newTop = (pnlType.Height + OutsidePanel_raceway.Height) - (pnlType.Height - OutsidePanel_raceway.Top)
		ElseIf (cPanel(0).Type = cTLEPanel.PanelTypes.Raceway) Then
			newTop = (pnlType.Height + OutsidePanel_raceway.Height) - (pnlType.Height - OutsidePanel_raceway.Top)
		Else
			newTop = pnlType.Height - (pnlType.Height - OutsidePanel_raceway.Top)
		End If

		' For example, newTop 300 and PnlHeight 120 put the first panel's top at 180.
		Dim iPnlTop As Integer = newTop - PnlHeight

		If cPanel(0).Type = cTLEPanel.PanelTypes.Raceway Then 'IF CORRIDOR THEN
			mnuPanelOptions.Enabled = False 'SET PANEL FEATURES MENU TO DISABLED
			' In a raceway, the first frame stacked on the raceway is slot 1, so stacking from the
			' slot below starts only at index 2. Other types stack from index 1 upward.
			If index > 1 Then 'IF BELOW FIRST PANEL IN CORRIDOR
				iPnlTop = Outsidepanel(index - 1).Top - PnlHeight 'STACK PANEL ON TOP OF EXISTING PANEL
			End If
		Else
			If index > 0 Then 'IF BELOW FIRST PANEL
				iPnlTop = Outsidepanel(index - 1).Top - PnlHeight 'STACK PANEL ON TOP OF EXISTING PANEL Ex
			End If
		End If


		Insidepanel(index).Height = PnlHeight
		Insidepanel(index).Top = iPnlTop

		' set outside panels
		Outsidepanel(index).Height = PnlHeight
		Outsidepanel(index).Top = iPnlTop

		'Staggered Mounting Marker Height and locations
		Me.lblOutMark0.Width = 115
		Me.lblInMark0.Width = 115
		' For Segmented Panels
		If (cPanel(0).Type = cTLEPanel.PanelTypes.Segmented) Then
			If (cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_42) Then
				newTop = cPanel(0).pHeight - 90
				lblOutMark0.Top = newTop '48"H panel will have mounting rails 48"OC apart staggered at 24" starting at 9"
			ElseIf (cPanel(0).pHeight = cTLEPanel.PanelHeights.PH_30) Then
				newTop = cPanel(0).pHeight - 45
				lblOutMark0.Top = newTop
			Else
				lblOutMark0.Top = 45
			End If
			lblOutMark1.Top = lblOutMark0.Top + 45
			lblOutMark2.Top = lblOutMark1.Top + 45
			lblOutMark3.Top = lblOutMark2.Top + 45
			lblInMark0.Top = lblOutMark0.Top
			lblInMark1.Top = lblOutMark1.Top
			lblInMark2.Top = lblOutMark2.Top
			lblInMark3.Top = lblOutMark3.Top
			lblOutMark3.Visible = True
			lblOutMark2.Visible = True
			lblOutMark1.Visible = True
			lblOutMark0.Visible = True
			lblInMark3.Visible = True
			lblInMark2.Visible = True
			lblInMark1.Visible = True
			lblInMark0.Visible = True

		ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.SegmentedRail Then
			lblOutMark0.Visible = True
			lblInMark0.Visible = True
			lblOutMark1.Visible = False
			lblInMark1.Visible = False

			lblOutMark2.Visible = False
			lblInMark2.Visible = False
			lblOutMark3.Visible = False
			lblInMark3.Visible = False

			' A base of 144 places mark 0 at 72, mark 1 at 54 and mark 2 at 9. Below 108, only
			' mark 0 is shown.
			lblOutMark0.Top = cPanel(0).pHeight - 72
			If cPanel(0).pHeight >= 108 Then
				lblOutMark1.Top = lblOutMark0.Top - 18
				lblOutMark1.Visible = True
				lblInMark1.Visible = True
				lblOutMark2.Top = lblOutMark1.Top - 45
				lblOutMark2.Visible = True
				lblInMark2.Visible = True
				lblInMark3.Top = lblOutMark2.Top - 45
				lblOutMark3.Visible = False
				lblInMark3.Visible = False
			End If
			lblInMark0.Top = lblOutMark0.Top
			lblInMark1.Top = lblOutMark1.Top
			lblInMark2.Top = lblOutMark2.Top
			lblInMark3.Top = lblOutMark3.Top
		ElseIf cPanel(0).Type = cTLEPanel.PanelTypes.Semi_Segmented Then
			lblOutMark0.Top = 45
			lblOutMark1.Top = lblOutMark0.Top + 45
			lblOutMark0.Visible = True
			lblOutMark1.Visible = True
			lblOutMark2.Visible = False
			lblOutMark3.Visible = False

			lblInMark0.Top = lblOutMark0.Top
			lblInMark1.Top = lblOutMark1.Top
			lblInMark0.Visible = True
			lblInMark1.Visible = True
			lblInMark2.Visible = False
			lblInMark3.Visible = False
		Else

			If (cPanel(0).Type = cTLEPanel.PanelTypes.Standard) Then
				' For Standard, only one marker pair is shown, and only when the base height is
				' 108 or more. Any other type not handled above hides every marker.
				If (cPanel(0).pHeight >= 108) Then 'if panel height is 9' or greater (all Ex)
					newTop = cPanel(0).pHeight - 90
					lblOutMark0.Top = newTop
					lblOutMark0.Visible = True
					lblInMark0.Visible = True
				Else
					lblOutMark0.Visible = False
					lblInMark0.Visible = False
				End If
				lblInMark0.Top = lblOutMark0.Top
				lblOutMark1.Visible = False
				lblInMark1.Visible = False
				lblOutMark2.Visible = False
				lblOutMark3.Visible = False
				lblInMark2.Visible = False
				lblInMark3.Visible = False
			Else
				lblOutMark3.Visible = False
				lblOutMark2.Visible = False
				lblOutMark1.Visible = False
				lblOutMark0.Visible = False
				lblInMark3.Visible = False
				lblInMark2.Visible = False
				lblInMark1.Visible = False
				lblInMark0.Visible = False
			End If
		End If


		' A zero height hides both frames in the slot instead of drawing an empty box. Otherwise
		' they are aligned with slot 0's left edge.
		If PnlHeight = 0 Then

			Insidepanel(index).Visible = False

			Outsidepanel(index).Visible = False

		Else
			Insidepanel(index).Left = Insidepanel(0).Left ' set left distance from left of parent control Ex
			Insidepanel(index).Visible = True

			Outsidepanel(index).Left = Outsidepanel(0).Left
			Outsidepanel(index).Visible = True
		End If

		' Raceway keeps whatever base height text is already in the label.
		If cPanel(0).Type <> cTLEPanel.PanelTypes.Raceway Then
			'SET BASE HEIGHT LABEL FOR STANDARD, SEGMENTED, SEGMENTED RAIL, DOOR AND UNDEFINED HEIGHTS
			lblBaseHeight.Text = cPanel(0).pHeightSTR
		End If

		'set addon height label
		lblAddOnHeight.Text = cPanel(0).Find_TotalHeight_StackOnsSTR
		' The total is the sum of the add-on and base label texts. It is converted back into a
		' PanelHeights value so that cPanel(0) keeps the combined height.
		lblTotalHeight.Text = CStr(ConvertStrToInt(lblAddOnHeight.Text) + ConvertStrToInt(lblBaseHeight.Text))
		cPanel(0).pHeightTotal = mPanelInfo.ConvertPanelHeight_STR_PH(CStr(lblTotalHeight.Text), 0)

		'set anchor properties for Each Panel and panel Left Label
		Dim anInside As System.Windows.Forms.AnchorStyles = (Windows.Forms.AnchorStyles.Bottom + Windows.Forms.AnchorStyles.Left) 'STORES VALUE FOR LEFT BOTTOM ANCHORING
		Dim i As Integer
		For i = 0 To 3
			Outsidepanel(i).Anchor = anInside
			Insidepanel(i).Anchor = anInside
			pnlLabel(i).Top = Outsidepanel(i).Top
			pnlLabel(i).Visible = Outsidepanel(i).Visible
			pnlLabel(i).Anchor = anInside
		Next i

		'COMBINED TOTAL OF NEW PANEL FRAME AND RACEWAY HEIGHTS
		newTop = pnlType.Height + pnlType.Top

		If cPanel(0).Type = cTLEPanel.PanelTypes.Raceway Then 'If Raceway

			If index <= 1 Then ' if index is less then 2 
				' The base frame resets the container to the panel plus the raceway, trim and
				' side-label heights plus one, and the top is set so the bottom is unchanged. For
				' example, bottom 500, panel 120, raceway 40, trim 20 and label 15 give height 196
				' and top 304.
				iPnlTop = newTop - PnlHeight - (OutsidePanel_raceway.Height + pnlTopTrim.Height + pnlSideLabel.Height + 1) ' substact the cumbined height of others from the total
				pnlType.Height = PnlHeight + OutsidePanel_raceway.Height + pnlTopTrim.Height + pnlSideLabel.Height + 1
			Else
				' Each further stacked frame grows the container by PnlHeight and raises its top
				' by the same amount.
				iPnlTop = newTop - pnlType.Height - PnlHeight
				pnlType.Height = pnlType.Height + PnlHeight
			End If

		Else ' Else not raceway

			If index = 0 Then
				If cPanel(0).Type = cTLEPanel.PanelTypes.Door Then ' this section is for placing a door
					' A door has no raceway strip, so its height is left out of the container.
					iPnlTop = newTop - PnlHeight - (pnlTopTrim.Height + pnlSideLabel.Height + 1)
					pnlType.Height = PnlHeight + (pnlTopTrim.Height + pnlSideLabel.Height + 1)
				Else ' this section is for placing a panel
					iPnlTop = newTop - PnlHeight - (OutsidePanel_raceway.Height + pnlTopTrim.Height + pnlSideLabel.Height + 1)
					pnlType.Height = PnlHeight + (OutsidePanel_raceway.Height + pnlTopTrim.Height + pnlSideLabel.Height + 1)
				End If
			Else 'Add Ons
				iPnlTop = newTop - pnlType.Height - PnlHeight
				pnlType.Height = pnlType.Height + PnlHeight
			End If
		End If

		pnlType.Top = iPnlTop
		' The container's offset within its nested parents is stored for use by the rest of the
		' form, before SetupPanelLevel runs.
		panelTop = pnlDesign.Top + pnlGroup.Top + pnlType.Top
		SetupPanelLevel()
		newType = True


		'Set TopTrim based on new panel type
		If cPanel(0).Visible = False Then cPanel(0).TopTrim = cTLEPanel.PanelTopTrim.N 'Set topTrim setting To None if No panel is defined

		pnlDesign.Refresh()

	End Sub

	''' <summary>
	''' With boolViewTips on, this turns on item tooltips for the three tool strips and applies
	''' title, icon and text to sender through the shared ToolTip. The title and icon are
	''' component-wide, so they affect every tip it shows. The text is also echoed to the status
	''' bar. With it off, tooltips are deactivated, and the status bar is left as it is.
	''' </summary>
	Private Sub SetToolTips(ByVal sender As Object, ByVal text As String, Optional ByVal title As String = "", Optional ByVal ico As ToolTipIcon = ToolTipIcon.None)

		'SETS TOOLTIPS
		'IF SHOWTOOLTIPS IS CHECKED THEN DISPLAY TOOLTIPS
		If boolViewTips = True Then
			Me.MnuToolBar.ShowItemToolTips = True
			Me.mnuMain.ShowItemToolTips = True
			Me.PanelTypeTooBar.ShowItemToolTips = True
			With Me.ToolTip
				.Active = True
				.ToolTipTitle = title
				.ToolTipIcon = ico
				.SetToolTip(sender, text)
			End With
			mPanelBuilder.Status_Text_Icon(Me.StatusBar, text, Nothing, 0)
		Else 'IF ShowToolTips Is Not Checked Then Hide Tooltips
			Me.MnuToolBar.ShowItemToolTips = False
			Me.PanelTypeTooBar.ShowItemToolTips = False
			Me.mnuMain.ShowItemToolTips = False
			Me.ToolTip.Active = False
		End If

	End Sub

	''' <summary>
	''' Rebuilds the inside face from the outside face in two passes over tile slots 0 to 14. Placed
	''' inside tiles are cleared first, except glazed back types, which stay. Then each placed
	''' non-glazed outside tile is copied into a free slot on the inside.
	''' </summary>
	Private Sub MatchInside2Outside()

		Dim index As Integer
		Dim VbMsg As MsgBoxResult

		If Not (VbMsg = MsgBoxResult.No) Then ' if not, That Means Yes
			' First remove all Inside pnel tiles
			For index = 0 To 14
				If cTile(index).PanelLocation = TLEPAD.PanelLocations.PanelInside Then
					If cTile(index).Placed = True Then
						If (cTile(index).Type <> TLEPAD.TileTypes.Glazed_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Glazed_Corridor_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Double_Glaze_Corridor_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Double_Glazed_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Architectural_Glazed_Back) And
							 (cTile(index).Type <> TLEPAD.TileTypes.Architectural_Glazed_Corridor_Back) Then
							cTile(index).Enabled = False
							ClearTile(index)
						End If
					End If
				End If
			Next index

			'Then, Place Tiles From the Outside to the Inside
			For index = 0 To 14
				' New copies are marked PanelInside, so later iterations of this loop skip them
				' even when they land in a higher slot.
				If cTile(index).Placed = True And cTile(index).PanelLocation = TLEPAD.PanelLocations.PanelOutside Then
					If (cTile(index).Type <> TLEPAD.TileTypes.Glazed) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Glazed_Corridor) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Double_Architectural_Glazed) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Double_Architectural_Glazed_Corridor) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Double_Glazed_Corridor) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Double_Glazed) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Architectural_Glazed) And
						 (cTile(index).Type <> TLEPAD.TileTypes.Architectural_Glazed_Corridor) Then  ' ' Exclude all Glazed
						' A return value of 100 means no free slot remains.
						Dim ti As Short = FindAvailableTileIndex()
						If (ti <> 100) Then
							With cTile(ti)
								.Index = ti
								.Enabled = True
								.Placed = True
								.Placeable = 0
								.Type = cTile(index).Type
								.Height = cTile(index).Height
								.TileHeight = cTile(index).TileHeight
								.Caption = cTile(index).Caption
								.ButtonColor = cTile(index).ButtonColor
								.ACADColor = cTile(index).ACADColor
								.StackOnLevel = cTile(index).StackOnLevel
								.Level = cTile(index).Level
								.PanelLocation = TLEPAD.PanelLocations.PanelInside
								.Top = cTile(index).Top
								' Copies share the outside tile's vertical position but are moved
								' to the inside panel's left edge. The Placed fields record that
								' position.
								.Left = insidePanelLeft
								.PlacedLeft = .Left
								.PlacedLevel = cTile(index).Level
								.PlacedLocation = .PanelLocation
								.PlacedTop = cTile(index).Top
								.Place_Type = cTile(index).Type
								.PartNumber = cTile(index).PartNumber
								.Caption = cTile(index).Caption
								.Picture = cTile(index).Picture
								.Patterns = cTile(index).Patterns
								.PowerConfiguration = cTile(index).PowerConfiguration
								.InterationalPowerConfiguration = cTile(index).InterationalPowerConfiguration
								.TileFrameStyle = cTile(index).TileFrameStyle
								.FinishStyle = cTile(index).FinishStyle
								.PowerLocation = cTile(index).PowerLocation
								.TileON_Counter = cTile(index).TileON_Counter
								.GTable_Counter = cTile(index).GTable_Counter
								.TileON_Level = cTile(index).TileON_Level
								.TileOptions = cTile(index).TileOptions
								.TileOptionDescriptions = cTile(index).TileOptionDescriptions
								.VeritcalPosition = cTile(index).VeritcalPosition
								.GlazingFinish = cTile(index).GlazingFinish
								.Complete = cTile(index).Complete
								.ForeColor = cTile(index).ForeColor
								.Specials = cTile(index).Specials
								.BringToFront()
								.Visible = True
							End With
						Else
							MsgBox("Ran out of tiles to place", MsgBoxStyle.Critical, "  No More Tiles Available")
							' Copies made before this point stay in place, so the inside face can
							' be left partly filled.
							Exit Sub
						End If
					End If
				End If
			Next index

		End If

	End Sub

	''' <summary>
	''' Returns True only if the path is not empty, the file exists, and its INI "Name" entry under
	''' "PanelBuilder Info" matches the expected product string. Each failure shows its own message
	''' and returns False straight away, so later checks never run on a missing file.
	''' </summary>
	Private Function CheckPtyFile(ByVal filepath As String) As Boolean
		'CHECKS THE FILE PATH TO SEE IF FILE CAN BE OPENED
		If filepath = "" Then 'NO FILE DECLARED
			MsgBox("No file path specified to open from.", MsgBoxStyle.Exclamation, "  No Load Path Specified")
			CheckPtyFile = False
			Exit Function
		End If

		If (System.IO.File.Exists(filepath) = True) = False Then 'FILE CAN NOT BE LOCATED
			MsgBox(filepath & vbCr & "This file could not be located to open.", MsgBoxStyle.Exclamation, "  File Not Found")
			CheckPtyFile = False
			Exit Function
		Else
			Dim cfile As String = INI_Read("PanelBuilder Info", "Name", filepath, "") 'IF NAME IS INCORRECT STOP LOAD
			If cfile <> "ProjectPanel for Selrilia Leverage" Then
				MsgBox(filepath & vbCr & "The selected file is not a valid ProjectPanel for Selrilia Leverage.", MsgBoxStyle.Exclamation, "  Invalid File")
				CheckPtyFile = False
				Exit Function
			End If
			CheckPtyFile = True
		End If

	End Function

	''' <summary>
	''' Four panel types select TabG_5 and its matching tab page. Every other type selects TabG_7
	''' and leaves Tab_Page5's selected tab unchanged.
	''' </summary>
	Private Sub CheckTabG(ByVal panelIndex As Integer)

		Select Case cPanel(panelIndex).Type
			Case cTLEPanel.PanelTypes.Standard
				Me.TabG_5.Checked = True
				Me.Tab_Page5.SelectedTab = Standard

			Case cTLEPanel.PanelTypes.Segmented
				Me.TabG_5.Checked = True
				Me.Tab_Page5.SelectedTab = Segmented

			Case cTLEPanel.PanelTypes.SegmentedRail
				Me.TabG_5.Checked = True
				Me.Tab_Page5.SelectedTab = Segmented_Rail

			Case cTLEPanel.PanelTypes.Semi_Segmented
				Me.TabG_5.Checked = True
				Me.Tab_Page5.SelectedTab = Semi_Segmented

			Case Else
				Me.TabG_7.Checked = True
		End Select

	End Sub

End Class
