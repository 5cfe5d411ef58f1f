' Inserts tiles by copying a captured tile's settings into a free slot, and drives three property
' grids (top trim, panel frame and element) that share one properties tab. Each Update method
' clears its grid, assigns a new selected object and then calls ShowPropertyWindow to bring that
' grid forward. While the frame or element grid is being reloaded, the newProperty flag is set so
' the SelectedGridItemChanged handlers skip their reselect logic. The value-changed handlers
' reassign part numbers where needed, repaint the grid through PropertyWindowUpdtated and set
' typeChanged.
Imports System.IO
Imports System.Drawing.Printing
Imports PBPrint.v8
Imports SelreBex.v8
Imports JalmeVo.v8
Imports DragButtonLib

Partial Public Class frmPanelBuilder
    Inherits System.Windows.Forms.Form

	Private Sub InsertTile(ByVal TheLocation As TLEPAD.PanelLocations)
		' Runs only when a tile is captured, Ctrl is held and Ctrl_Insert is set; otherwise the
		' call does nothing.
		If mDeclare.Captured = True And CtrL_Down = True And Ctrl_Insert Then
			Dim AvailableTile As Short
			AvailableTile = FindAvailableTileIndex()
			' FindAvailableTileIndex returning 100 is taken to mean that no free slot is left, so
			' the user is told and no tile is changed.
			If AvailableTile = 100 Then
				MsgBox("Ran out of tiles to insert.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "  Could Not Find Available Tile")
				Exit Sub 'last tile   no room to add new tile
			End If
			With cTile(AvailableTile)
				.Index = AvailableTile
				.Enabled = True
				.Type = cTile(Captured_Index).Type
				.TileHeight = cTile(Captured_Index).TileHeight
				.ButtonColor = cTile(Captured_Index).ButtonColor
				' Level comes from Insert_Level and the location comes from the argument; every
				' other setting is copied from the captured tile.
				.Level = Insert_Level
				.PanelLocation = TheLocation
				.Picture = cTile(Captured_Index).Picture
				.Patterns = cTile(Captured_Index).Patterns
				.PowerConfiguration = cTile(Captured_Index).PowerConfiguration
				.InterationalPowerConfiguration = cTile(Captured_Index).InterationalPowerConfiguration
				.TileFrameStyle = cTile(Captured_Index).TileFrameStyle
				.FinishStyle = cTile(Captured_Index).FinishStyle
				.TileON_Counter = cTile(Captured_Index).TileON_Counter
				.GTable_Counter = cTile(Captured_Index).GTable_Counter
				.TileON_Level = cTile(Captured_Index).TileON_Level
				.TileOptions = cTile(Captured_Index).TileOptions
				.TileOptionDescriptions = cTile(Captured_Index).TileOptionDescriptions
				.VeritcalPosition = cTile(Captured_Index).VeritcalPosition
				.GlazingFinish = cTile(Captured_Index).GlazingFinish
				.ForeColor = cTile(Captured_Index).ForeColor
				.Specials = cTile(Captured_Index).Specials
				' Snapping happens after the settings are copied and before Complete and Visible
				' are set, so the tile is positioned before it is shown.
				SnapTileIntoPlace(AvailableTile, TheLocation)
				.Complete = cTile(Captured_Index).Complete
				.Visible = True
			End With
		End If
	End Sub

    Private Sub pnlType_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlType.MouseMove
        ' Shows a custom cursor over the type panel while Ctrl is held, and the default cursor
        ' otherwise.
        If CtrL_Down Then
            Cursor = cCursors.customCursors(5)
        Else
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub mnuInsertTile_Click(sender As Object, e As EventArgs) Handles mnuInsertTile.Click
        ' Captures whichever tile is current; the actual insert is left to InsertTile.
        CaptureTile(IntcurrentTile)
    End Sub

    Private Sub UpdateToptrimProperty()
        ' The grid is cleared first so it lets go of the old object before the new one is
        ' assigned.
        ToptrimPropertyGrid.SelectedObject = Nothing
        With cPanel(0)
            Dim sTT As String
            ' The display string is sTopTrim followed by the converted top trim value, and it is
            ' passed to the property object together with the options and part number.
            sTT = sTopTrim & mPanelInfo.ConvertPanelToptrim_Str(.TopTrim)
            ToptrimPropertyGrid.SelectedObject = New cTopTrimProperty(.TopTrimOptions, .TopTrimPartNumber, sTT)
        End With
        ShowPropertyWindow(True)
    End Sub

    Private Sub UpdateFrameProperty(ByVal I As Integer)
        PanelPropertyGrid.SelectedObject = Nothing
        ' newProperty stays True until the grid is loaded, so
        ' panelPropertyGrid_SelectedGridItemChanged ignores the selection events caused by the
        ' reload.
        newProperty = True
        Dim oPanel As cTLEPanel
        oPanel = cPanel(I)

        ' For a hidden panel the grid stays empty, but the frame page is still brought forward
        ' below.
        If oPanel.Visible Then
            PanelPropertyGrid.SelectedObject = New cPanelFrameProperty(I, oPanel.PartNumber, oPanel.pHeightSTR, "xx", oPanel.FrameOptions)
            PanelPropertyGrid.Refresh()
        End If

        ShowPropertyWindow(False)
        newProperty = False
    End Sub

    Private Sub UpdateElementProperty(ByVal I As Integer)
        ElementPropertyGrid.SelectedObject = Nothing
        newProperty = True
        ' Tiles that are not placed leave the element grid empty and do not switch the label or
        ' tab.
        If cTile(I).Placed Then
            ElementPropertyGrid.SelectedObject = cElementProperty.Create((I))
            ElementPropertyGrid.Refresh()
            ShowPropertyWindow(False, True)
        End If
        newProperty = False
    End Sub

    Private Sub ShowPropertyWindow(ByVal isToptrim As Boolean, Optional ByVal isFascia As Boolean = False)
        ' isFascia takes priority: when it is True the element grid is shown whatever isToptrim
        ' says.
        If isFascia = False Then
            If isToptrim Then
                lblProperties.Text = "Top Trim Properties"
                ToptrimPropertyGrid.BringToFront()
            Else
                lblProperties.Text = "Panel Frame Properties"
                PanelPropertyGrid.BringToFront()
            End If
        Else
            ElementPropertyGrid.BringToFront()
            lblProperties.Text = "Element Properties"
        End If

        ' The docking tab is always switched to the properties page, whichever grid was chosen.
        C1DockingTab.SelectedTab = c1dtpProperties
    End Sub

    ''' <summary>
    ''' Uses the same grid choice as ShowPropertyWindow but only repaints; it does not change the
    ''' label or the tab.
    ''' </summary>
    Private Sub PropertyWindowUpdtated(ByVal isToptrim As Boolean, Optional ByVal isFascia As Boolean = False)
        If isFascia = False Then
            If isToptrim Then
                ToptrimPropertyGrid.Update()
                ToptrimPropertyGrid.Refresh()
            Else
                PanelPropertyGrid.Update()
                PanelPropertyGrid.Refresh()
            End If
        Else
            ElementPropertyGrid.Update()
            ElementPropertyGrid.Refresh()
        End If

    End Sub

    Private Sub ToptrimPropertyGrid_SelectedGridItemChanged(sender As Object, e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles ToptrimPropertyGrid.SelectedGridItemChanged
        If newProperty = False Then
            ' The "TopTrim" row is skipped, and choosing "Options" selects that row again.
            If e.NewSelection.Label <> "TopTrim" Then
                If e.NewSelection.PropertyDescriptor.Name = "Options" Then ToptrimPropertyGrid.SelectedGridItem.Select()
            End If
        End If
    End Sub

	''' <summary>
	''' Every change, whatever the property, ends by repainting the top trim grid and setting
	''' typeChanged.
	''' </summary>
	Private Sub ToptrimPropertyGrid_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles ToptrimPropertyGrid.PropertyValueChanged

		Dim Str As String
		Str = e.ChangedItem.PropertyDescriptor.Name

		Select Case Str
			Case "Options"
				'Do Nothing
		End Select

		PropertyWindowUpdtated(True)
		typeChanged = True
	End Sub

    Private Sub panelPropertyGrid_SelectedGridItemChanged(sender As Object, e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles PanelPropertyGrid.SelectedGridItemChanged
        If newProperty = False Then
            If e.NewSelection.Label <> "Panel Frame" Then
                If e.NewSelection.PropertyDescriptor.Name = "Options" Then PanelPropertyGrid.SelectedGridItem.Select()
            End If
        End If
    End Sub

	Private Sub PanelPropertyGrid_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles PanelPropertyGrid.PropertyValueChanged
		Dim Str As String
		Str = e.ChangedItem.PropertyDescriptor.Name

		Select Case Str
			Case "Options"
				'Do Nothing

		End Select
		' The part number is recalculated for panel 0 after any frame property change.
		AssignPanelPartnumber(0)
		PropertyWindowUpdtated(False)
		typeChanged = True
	End Sub

	Private Sub ElementPropertyGrid_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles ElementPropertyGrid.PropertyValueChanged
		Try

            ' The tile is taken from IntcurrentTile, not from the object held by the grid.
            Dim cT As TLEPAD = cTile(IntcurrentTile)
			Dim Str As String
			Str = e.ChangedItem.PropertyDescriptor.Name

			Select Case Str
				Case "Color"
                    ' A colour change repaints the tile so the new colour shows at once.
                    cT.Refresh()
                Case "Options"
                    'Do Nothing

            End Select
			' The part number is reassigned after every element change, before the grid is
			' repainted.
			mTileInfo.AssignTilePartnumber(IntcurrentTile)

            PropertyWindowUpdtated(False, True)
            typeChanged = True
        Catch ex As Exception
            MsgBox(ex.ToString & vbCr & ex.Message)
        End Try
	End Sub

    Private Sub ElementPropertyGrid_SelectedGridItemChanged(sender As Object, e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles ElementPropertyGrid.SelectedGridItemChanged
        If newProperty = False Then
            ' A negative IntcurrentTile means no tile is current, so nothing is acted on.
            If IntcurrentTile >= 0 Then
                Dim sLabel As String = e.NewSelection.Label
                If sLabel <> "Element" Then
                    Dim selectedProperty As String = e.NewSelection.PropertyDescriptor.Name
                    Select Case selectedProperty
                        Case "Options"
                            ElementPropertyGrid.SelectedGridItem.Select()
                        Case "Color"
                            Dim sTag As String = cTile(IntcurrentTile).Tag.ToString()
                            ' Only tiles tagged "Fabric" open the colour editor when the Color row
                            ' is chosen; afterwards the row is selected again.
                            If sTag = "Fabric" Then
                                EditTileColor(cTile(IntcurrentTile).ButtonColor, True)
                                ElementPropertyGrid.SelectedGridItem.Select()
                            End If
                    End Select
                End If
            End If
        End If
    End Sub

	Private Sub frmPanelBuilder_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		' Once the form becomes visible again, the PrintPreview flag is cleared.
		If Visible AndAlso PrintPreview Then
			PrintPreview = False
		End If

	End Sub

	Private Sub frmPanelBuilder_MenuComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MenuComplete
	End Sub


    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click

    End Sub
End Class 'form frmPanelBuilder
