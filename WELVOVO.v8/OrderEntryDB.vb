''' <summary>
''' Add-on frame numbers: each value is the index of the frame's counter label, lblAddOnNumber(i),
''' and of its picture, Ex_AddFrame(i). An S suffix marks the symmetric frames.
''' </summary>
Public Class OrderEntryDB
    Public Enum AddOnNumbers
        oes1218 = 0
        oes1224 = 1
        oes1230 = 2
        oes1218S = 3
        oes1224S = 4
        oes1230S = 5
        oes1212S = 6
        oes1221S = 7
        oes1212 = 8
        oes1221 = 9
        oes1210S = 10
        oes1210 = 11
    End Enum
End Class
