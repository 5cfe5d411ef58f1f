''' <summary>
''' A tile-style user control that a host form drags and drops, keeping per-tile data such as index,
''' caption, level, part number and placed position in plain fields behind properties. Placeable
''' tints the background by placement state, and Complete shows a status image in picOption, but
''' only while Placed is true, so set Placed before Complete and ButtonColor before Placeable. Mouse
''' events from the border lines and picOption are re-raised as this control's own events with the
''' control as sender, so a host handles one source whichever part is clicked. Paint is re-raised to
''' the host first, then Caption is drawn centred on top.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(PBDragButton), "dragbutton.bmp")>      'Not used, still don't see my button in ToolBox
Public Class PBDragButton
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Implicit values are None_TL = 0, Outside = 1 and Inside = 2; PanelLocation and
        ''' PlacedLocation store these without any checks.
        ''' </summary>
        Public Enum PanelLocations
            None_TL
            Outside
            Inside
        End Enum
        ''' <summary>
        ''' Place_Default through both take the implicit values 0 to 8, and each later name is an
        ''' alias equal to Place_Default (0), Place_NotOK (1) or Place_OK (2). For example, GREEN
        ''' and pbCanPlace are both 2 and reach the same Case in the Placeable setter.
        ''' </summary>
        Public Enum PlacementConstants
            Place_Default
            Place_NotOK
            Place_OK
            ''' <summary>
            ''' None through both (3 to 8) have no Case in the Placeable setter, so assigning one
            ''' stores the value but leaves the color and picture as they were.
            ''' </summary>
            None
            NotPlaceable
            Unplaced
            Horizontal
            PassVertical
            both
            NORMAL_COLOR = Place_Default
            pbdDisabled = Place_Default
            All = Place_Default
            RED = Place_NotOK
            No_Placement = Place_NotOK
            pbNoPlacement = Place_NotOK
            NonPlaceable = Place_NotOK
            Unplaceable = Place_NotOK
            GREEN = Place_OK
            Yes_Placement = Place_OK
            pbCanPlace = Place_OK
            PanelInside = Place_OK
        End Enum

    'programmatically defined/dynamic variables [Not in Properties Window]
    Public TileON_Counter As Integer
    Public GTable_Counter As Integer
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until a caller allocates it with ReDim or
    ''' assigns an array.
    ''' </summary>
    Public TileON_Level() As Integer
    Public TileOptions As String
    Public TileOptionDescriptions As String

    'Event Declarations from Designer
    Public Event MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    ''' <summary>
    ''' Like MouseDown above, these reuse the base control's event names, so a handler attached
    ''' through a PBDragButton variable receives the events raised in this class, including those
    ''' forwarded from child controls.
    ''' </summary>
    Public Event MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseLeave(sender As Object, e As System.EventArgs)
    Public Event Resize(sender As Object, e As System.EventArgs)

    ''' <summary>
    ''' Raised from Tilebutton_Paint before the caption is drawn, so anything a handler paints lies
    ''' beneath the text.
    ''' </summary>
    Public Event Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)

    'PRIVATE temp storage variables - Properties read From the Designer Windows and back
    Private Tile_Index As Short
    Private Tile_Caption As String
    Private Tile_ACAD_Color As String
    Private Tile_StackOnLevel As Short
    Private Tile_Level As Short
    Private Tile_PartNumber As String
    Private Tile_Placed As Boolean
    Private Tile_PlaceLeft As Integer
    Private Tile_PlaceTop As Integer
    Private Tile_PlaceLevel As Short
    Private Tile_PlaceLocation As PanelLocations
    Private Tile_Location As PanelLocations
    Private Tile_Placeable As PlacementConstants
    Private Tile_Placed_Location As Point
    Private Tile_Color As Color
    Private Tile_Image As Image
    ''' <summary>
    ''' Holds the display name built in the StackOnLevel setter; it stays Nothing until StackOnLevel
    ''' is first assigned.
    ''' </summary>
    Private Tile_StackOnLevelSTR As String
    Private Tile_Bottom As Integer

    Private Tile_ForeColor As Color                 'The color for the text and graphics in a control.
    Private Tile_complete As Boolean
    Private Tile_ToolTipText As String

    ''' <summary>
    ''' Hidden from the Properties window, like the other Browsable(False) properties, so it is only
    ''' set from code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Property Complete() As Boolean
        Get
            Return Tile_complete
        End Get
        Set(ByVal value As Boolean)
            ' The flag is stored even when the tile is not placed, but the image is chosen only
            ' here, so changing Placed later does not refresh it; assign Complete again after
            ' setting Placed.
            Tile_complete = value
            If Placed = True Then
                If value = False Then
                    Me.picOption.Image = My.Resources.Resources.Incomplete
                Else
                    Me.picOption.Image = My.Resources.Resources.Complete
                End If
            Else
                ' An unplaced tile shows no status image, whatever value is given.
                Me.picOption.Image = Nothing
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property Placeable() As PlacementConstants         'OK Enum - Set from Form1-MouseDown
        Get
            Return Tile_Placeable
        End Get
        Set(ByVal value As PlacementConstants)
            Tile_Placeable = value
            Select Case value
                Case PlacementConstants.Place_Default
                    ' Restores the last ButtonColor, so ButtonColor must be set beforehand or the
                    ' field's empty default Color is applied.
                    Me.BackColor = ButtonColor
                Case PlacementConstants.Place_NotOK
                    ' RGB packs red into the low byte, so RGB(255, 128, 128) gives &H8080FF, which
                    ' FromOle reads back as light red; the Place_OK branch builds light green the
                    ' same way.
                    Me.BackColor = ColorTranslator.FromOle(RGB(255, 128, 128))
                    ' Clearing Picture also clears BackgroundImage, which would otherwise cover
                    ' the tint.
                    Me.Picture = Nothing       'set to nothing so a drag-n-drop will only move 'Place_OK'
                Case PlacementConstants.Place_OK
                    Me.BackColor = ColorTranslator.FromOle(RGB(128, 255, 128))
                    Me.Picture = Nothing       'set to nothing so a drag-n-drop will only move 'Place_OK'
                End Select
        End Set
    End Property

    Public Property Picture() As Image
        Get
            Return Tile_Image
        End Get
        Set(ByVal value As Image)
            ' The same image becomes the control's background and is stretched over the whole
            ' client area, so it hides BackColor wherever it is opaque.
            Tile_Image = value
            Me.BackgroundImage = value
            Me.BackgroundImageLayout = ImageLayout.Stretch
        End Set
    End Property

    Public Property ButtonColor() As Color
        Get
            Return Tile_Color
        End Get
        Set(ByVal value As Color)
            ' Kept apart from BackColor so that Placeable can return to this color after a red or
            ' green tint.
            Tile_Color = value
            Me.BackColor = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property PanelLocation() As PanelLocations         'Inside or Outside Enum
        Get
            Return Tile_Location
        End Get
        Set(ByVal value As PanelLocations)
            Tile_Location = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property PlacedLocation() As PanelLocations         'Inside or Outside Enum
        Get
            Return Tile_PlaceLocation
        End Get
        Set(ByVal value As PanelLocations)
            Tile_PlaceLocation = value
        End Set
    End Property


    Public Property Index() As Short
        Get
            Return Tile_Index
        End Get
        Set(ByVal value As Short)
            Tile_Index = value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return Tile_Caption
        End Get
        Set(ByVal value As String)
            Tile_Caption = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property ACADColor() As String
        Get
            Return Tile_ACAD_Color
        End Get
        Set(ByVal value As String)
            Tile_ACAD_Color = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property StackOnLevel() As Short       'Stacks on LEVEL 1 2 3, this tile Level will be +1
        Get
            Return Tile_StackOnLevel
        End Get
        Set(ByVal value As Short)
            ' Example: 0 gives "Base" and 2 gives "Add-On 2"; negative values are not rejected, so
            ' -1 gives "Add-On -1".
            If value = 0 Then
                Tile_StackOnLevelSTR = "Base"     'convert stack_number to name (ex: 'Base'
            Else
                Tile_StackOnLevelSTR = "Add-On " & value
            End If
            Tile_StackOnLevel = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property tStackOnLevelSTR() As String       'Stacks on LEVEL 1 2 3, this tile Level will be +1
        Get
            Dim temp As String = Tile_StackOnLevelSTR
            Return temp
        End Get
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property Level() As Short
        Get
            Return Tile_Level
        End Get
        Set(ByVal value As Short)
            Tile_Level = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property PlacedLevel() As Short
        Get
            Return Tile_PlaceLevel
        End Get
        Set(ByVal value As Short)
            Tile_PlaceLevel = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property PartNumber() As String
        Get
            Return Tile_PartNumber
        End Get
        Set(ByVal value As String)
            Tile_PartNumber = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property Placed() As Boolean
        Get
            Return Tile_Placed
        End Get
        Set(ByVal value As Boolean)
            ' Only stores the flag; the status image is refreshed by the Complete setter, not
            ' here.
            Tile_Placed = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property PlacedLeft() As Integer
        Get
            Return Tile_PlaceLeft
        End Get
        Set(ByVal value As Integer)
            Tile_PlaceLeft = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property PlacedTop() As Integer
        Get
            Return Tile_PlaceTop
        End Get
        Set(ByVal value As Integer)
            Tile_PlaceTop = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    Public Property TileBottom() As Integer
        Get
            Return Tile_Bottom
        End Get
        Set(ByVal value As Integer)
            Tile_Bottom = value
        End Set
    End Property


    Public Overrides Property ForeColor() As Color
        Get
            Return Tile_ForeColor
        End Get
        Set(ByVal value As Color)
            ' Kept only in this field and not passed to the base property; RenderText reads it
            ' through Me.ForeColor when drawing the caption.
            Tile_ForeColor = value
        End Set
    End Property

    Private Sub lnBottom_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnBottom.MouseDown
        ' Replacing sender lets the host treat a press on this border line exactly like a press on
        ' the tile body; each child-control handler below does the same.
        sender = Me
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub lnLeft_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnLeft.MouseDown
        sender = Me
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub lnRight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnRight.MouseDown
        sender = Me
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub lnTop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnTop.MouseDown
        sender = Me
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub picOption_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOption.MouseDown
        sender = Me
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub picOption_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picOption.MouseLeave
        sender = Me
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub lnBottom_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnBottom.MouseLeave
        sender = Me
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub lnBottom_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnBottom.MouseMove
        sender = Me
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub lnLeft_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnLeft.MouseLeave
        sender = Me
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub lnLeft_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnLeft.MouseMove
        sender = Me
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub lnRight_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnRight.MouseLeave
        sender = Me
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub lnRight_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnRight.MouseMove
        sender = Me
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub lnTop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnTop.MouseLeave
        sender = Me
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub lnTop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnTop.MouseMove
        sender = Me
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub picOption_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOption.MouseMove
        sender = Me
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub lnBottom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnBottom.MouseUp
        sender = Me
        RaiseEvent MouseUp(sender, e)
    End Sub

    Private Sub lnLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnLeft.MouseUp
        sender = Me
        RaiseEvent MouseUp(sender, e)
    End Sub

    Private Sub lnRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnRight.MouseUp
        sender = Me
        RaiseEvent MouseUp(sender, e)
    End Sub

    Private Sub lnTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnTop.MouseUp
        sender = Me
        RaiseEvent MouseUp(sender, e)
    End Sub

    Private Sub picOption_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOption.MouseUp
        sender = Me
        RaiseEvent MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' For the control's own events the base already passes this control as sender, so the
    ''' reassignment here and its absence in the handlers below give the same result.
    ''' </summary>
    Public Sub TileButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        sender = Me
        RaiseEvent MouseDown(sender, e)
    End Sub

    Public Sub TileButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        RaiseEvent MouseUp(sender, e)
    End Sub

    Public Sub TileButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        RaiseEvent MouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Re-raised unchanged; this handler does nothing else on resize.
    ''' </summary>
    Public Sub TileButton_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        RaiseEvent Resize(sender, e)
    End Sub

    Public Sub TileButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        RaiseEvent MouseLeave(sender, e)
    End Sub


    'Paint
    Public Sub Tilebutton_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        RaiseEvent Paint(sender, e)

        RenderText(e)
    End Sub

    ''' <summary>
    ''' Measures Caption in the control's font and draws it centred in a rectangle of that size. It
    ''' is public, so a host can also call it from its own Paint handler with the same
    ''' PaintEventArgs.
    ''' </summary>
    Public Sub RenderText(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim width_ As Integer
        Dim height_ As Integer
        Dim labelSize As New SizeF
        labelSize = e.Graphics.MeasureString(Caption, Me.Font)
        ' Assigning the Single to an Integer rounds to the nearest value, so a measured width of
        ' 37.6 becomes 38.
        width_ = labelSize.Width
        height_ = labelSize.Height

        ' Draw text   -- can change color by modifying "ForeColor" property
        Dim controlFlags As TextFormatFlags = TextFormatFlags.WordBreak
        ' The / operator yields a Double, which is rounded when passed to Rectangle: with Width
        ' 100 and width_ 38, X = 31. A caption wider than the control gives a negative X, so the
        ' text stays centred and both ends are clipped.
        TextRenderer.DrawText(e.Graphics, Caption, Me.Font,
                              New Rectangle((Me.Width - width_) / 2, (Me.Height - height_) / 2, width_, height_),
                              Me.ForeColor, controlFlags)

    End Sub

    ''' <summary>
    ''' Left and Top are in the parent's client coordinates and are set one after the other. The
    ''' Placed* properties are not updated here, so a caller recording a placement must set them as
    ''' well.
    ''' </summary>
    Public Sub TileMove(ByVal left As Integer, ByVal top As Integer)
        Me.Left = left
        Me.Top = top
    End Sub

End Class
