' Stand-in for ComponentOne's C1DockingTab and C1DockingTabPage (C1.Win.C1Command.dll): a WinForms
' TabControl with the members the panel builders set, drawing each tab in its page's colours.
Namespace C1.Win.Command

    Public Enum TabSizeModeEnum
        FillLeft
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' TabsSpacing, Indent and BorderStyle are only stored here and change nothing that is
        ''' drawn, unlike ComponentOne's control, where they set the gap between tabs, the indent of
        ''' the first tab and the border.
        ''' </summary>
        Public Property TabsSpacing As Integer
        Public Property Indent As Integer
        Public Property BorderStyle As BorderStyle
        Public Property SelectedTabBold As Boolean

        Private mTabSizeMode As TabSizeModeEnum
        ''' <summary>
        ''' FillLeft stretches the tabs over the whole width.
        ''' </summary>
        Public Property TabSizeMode As TabSizeModeEnum
            Get
                Return mTabSizeMode
            End Get
            Set(value As TabSizeModeEnum)
                mTabSizeMode = value
                SizeMode = Global.System.Windows.Forms.TabSizeMode.FillToRight
            End Set
        End Property

        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Dim page As C1DockingTabPage = TryCast(TabPages(e.Index), C1DockingTabPage)
            Dim selected As Boolean = (e.Index = SelectedIndex)
            Dim back As Color = SystemColors.Control, fore As Color = SystemColors.ControlText
            If page IsNot Nothing Then
                back = If(selected, page.TabBackColorSelected, page.TabBackColor)
                fore = If(selected, page.TabForeColorSelected, page.TabForeColor)
            End If
            Using brush As New SolidBrush(back)
                e.Graphics.FillRectangle(brush, e.Bounds)
            End Using
            Using font As New Font(e.Font, If(selected AndAlso SelectedTabBold, FontStyle.Bold, FontStyle.Regular))
                TextRenderer.DrawText(e.Graphics, TabPages(e.Index).Text, font, e.Bounds, fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End Using
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Public Property TabBackColor As Color = SystemColors.Control
        Public Property TabBackColorSelected As Color = SystemColors.Window
        Public Property TabForeColor As Color = SystemColors.ControlText
        Public Property TabForeColorSelected As Color = SystemColors.ControlText
    End Class

End Namespace
