Option Explicit On

''' <summary>
''' The cursors of the panel builders: 0 drag, 1 movable, 4 and 6 unavailable, 5 can't insert,
''' 7 insert; 2 and 3 the arrow.
''' </summary>
Public Class cCursor

    Public customCursors(7) As Cursor

    Public Sub LoadCustomCursors()
        customCursors(0) = Cursors.SizeAll
        customCursors(1) = Cursors.Hand
        customCursors(2) = Cursors.Default
        customCursors(3) = Cursors.Default
        customCursors(4) = Cursors.No
        customCursors(5) = Cursors.No
        customCursors(6) = Cursors.No
        customCursors(7) = Cursors.Cross
    End Sub

End Class
