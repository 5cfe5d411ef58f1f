Imports DragButtonLib.v8

Public Class Part017_DragButtonLibTests

    <Fact>
    Public Sub Placeable_ColoursTheDraggedTile_CatalogueSettingsKeepItsPicture()
        ' The tile is given a blue ButtonColor and a picture first, so each later placement value
        ' can be checked for what it keeps and what it replaces.
        Using tile As New PBDragButton, picture As New Bitmap(4, 4)
            tile.ButtonColor = Color.Blue
            tile.Picture = picture
            ' Horizontal keeps both the same picture object and the blue back colour.
            tile.Placeable = PBDragButton.PlacementConstants.Horizontal
            Assert.Same(picture, tile.Picture)
            Assert.Equal(Color.Blue, tile.BackColor)
            ' GREEN gives a light green back colour, built with RGB as an OLE colour, and drops
            ' the picture.
            tile.Placeable = PBDragButton.PlacementConstants.GREEN
            Assert.Equal(ColorTranslator.FromOle(RGB(128, 255, 128)), tile.BackColor)
            Assert.Null(tile.Picture)
            tile.Placeable = PBDragButton.PlacementConstants.Unplaceable
            Assert.Equal(ColorTranslator.FromOle(RGB(255, 128, 128)), tile.BackColor)
            ' NORMAL_COLOR brings back ButtonColor, so the tile must still hold the blue set
            ' before the other placements.
            tile.Placeable = PBDragButton.PlacementConstants.NORMAL_COLOR
            Assert.Equal(Color.Blue, tile.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Complete_ShowsTheOptionIconOfAPlacedTile()
        Using tile As New PBDragButton
            ' Single fails the test unless the tile has exactly one PictureBox child.
            Dim icon As PictureBox = tile.Controls.OfType(Of PictureBox)().Single()
            ' Complete alone shows no icon while the tile is not yet Placed.
            tile.Complete = True
            Assert.Null(icon.Image)
            tile.Placed = True
            tile.Complete = True
            Assert.NotNull(icon.Image)
            ' Clearing Complete afterwards leaves the icon showing.
            tile.Complete = False
            Assert.NotNull(icon.Image)
        End Using
    End Sub
End Class
