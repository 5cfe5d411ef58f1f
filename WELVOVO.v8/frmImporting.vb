''' <summary>
''' Presents a checked list of panel type names and records which ones the user picks for import in
''' shared state. On Load, if ImportPanelType is 0, the panel arrays are cleared, names are listed
''' from dsPanelTypes, eight datasets are read from importFileName, and each table is copied into a
''' two-dimensional string array; for TEKSif or ProjectPty, names come from mImport.PanelTypeName
''' instead. Check changes keep the Checked flag current, and tmChecker polls that flag to enable
''' Import. Import fills ImportPanelTypeName and sets ImportPanelTypeIndex. Closing while the index
''' is still -1 sets Cancel.
''' </summary>
Public Class frmImporting

    ''' <summary>
    ''' Polled by tmChecker to enable Import. Recomputed on a selection change, on each item check
    ''' change, and by the Check All and Clear All menu items.
    ''' </summary>
    Private Checked As Boolean

#Region "Event Handlers"
    '==============================================================================================================
    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clearing the selection first means that closing the form by any route without a
        ' successful Import leaves the index at -1, which FormClosed treats as a cancel.
        ImportPanelTypeName = Nothing
        ImportPanelTypeIndex = -1
        '_________________________________________________________________________________________
        '/* For the first import type clear all panel data and list the panel types
        If ImportPanelType = 0 Then
            ' Setting each array to Nothing makes the later ReDim Preserve in FillDataArray create
            ' a new array, so no rows from an earlier import remain.
            PanelFrameData = Nothing
            PanelToptrimData = Nothing
            PanelElementData = Nothing
            PanelToptrimOptionData = Nothing
            PanelFrameOptionData = Nothing
            PanelTypeElementOptionData = Nothing
            PanelAddOnData = Nothing
            PanelAddOnOPtionData = Nothing
            ' Exit Sub keeps this path apart from the TEKSif and ProjectPty branches below.
            DisplayPanelFrameTypes()
            Exit Sub
        End If

        '_________________________________________________________________________________________
        ' /* check the Import Info of ImportPanelType
        If ImportPanelType = ImportInfo.TEKSif Then
            ' Any other ImportPanelType value leaves the list empty, so Import can never become
            ' enabled.
            Me.chklstPanelType.Items.AddRange(mImport.PanelTypeName)
        ElseIf ImportPanelType = ImportInfo.ProjectPty Then
            Me.chklstPanelType.Items.AddRange(mImport.PanelTypeName)
        End If
    End Sub
    '==========================================================================================================
    Private Sub DisplayPanelFrameTypes()
        ' /* clear all items
        Me.chklstPanelType.Items.Clear()

        ' /* list all panel type name
        For Each dbRow As DataRow In dsPanelTypes.Tables("panelTypes").Rows
            ' The first column of each row is the display name, and list positions follow the row
            ' order of the panelTypes table.
            Me.chklstPanelType.Items.Add(dbRow(0).ToString)
        Next

        ' /* Process the fields of details record.
        '__________________________________

        ' /* open TEKSif for Toptrim: set values of data members before change cXpressPanelTypeData
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)

        dsPanelToptrim = (cXpressPanelTypeData.DataModule.GetTopTrim("KTR", "KTRD"))

        ' /* open TEKSif for Panel Elements: set values of data members before change cXpressPanelTypeData
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
        dsPanelElements = cXpressPanelTypeData.DataModule.GetTypeElements("< >", "^", " ", "~")

        ' /* open KTR1 Panel Toptrim Options(Toptrim Options and Size/Finish Options) set values of data members before change cXpressPanelTypeData
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
        dsPanelToptrimOptions = cXpressPanelTypeData.DataModule.GetTopTrimOptions("KTR", "KTRD")

        ' /* open KTO1 Panel frame Options set values of data members before change cXpressPanelTypeData
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
        dsPanelFrameOptions = cXpressPanelTypeData.DataModule.GetPanelFrameOptions()


        ' /* open KTE1 Panel Type Element Options set values of data members before change cXpressPanelTypeData
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
        dsTypeElementOptions = cXpressPanelTypeData.DataModule.GetTypeElementOptions("< >", "^", " ", "~")

        ' /* open Panel Type add on set values of data members before change cXpressPanelTypeData
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
        dsAddOnPanel = cXpressPanelTypeData.DataModule.GetAddOnPanels("KPOW15", "KPOW24", "KPOW30", "KPOF15", "KPOF24", "KPOF30")

        ' /* open add on option
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(importFileName)
        dsAddOnPanelOptions = cXpressPanelTypeData.DataModule.GetAddOnPanelOptions("KPOW24", "KPOW15", "KPOW30", "KPOF24", "KPOF15", "KPOF30")

        ' Each call pairs a table name with its dataset and target array. The name must exist both
        ' in that dataset and in the tableColumns and tableRows lookups.
        FillDataArray("panelTypes", dsPanelTypes, PanelFrameData)
        FillDataArray("Toptrim", dsPanelToptrim, PanelToptrimData)
        FillDataArray("TypeElements", dsPanelElements, PanelElementData)
        FillDataArray("ToptrimOptions", dsPanelToptrimOptions, PanelToptrimOptionData)
        FillDataArray("PanelFrameOptions", dsPanelFrameOptions, PanelFrameOptionData)
        FillDataArray("TypeElementOptions", dsTypeElementOptions, PanelTypeElementOptionData)
        FillDataArray("AddOnPanels", dsAddOnPanel, PanelAddOnData)
        FillDataArray("AddOnPanelOptions", dsAddOnPanelOptions, PanelAddOnOPtionData)
    End Sub
    '==========================================================================================================
    Private Sub FillDataArray(ByVal tableName As String, ByVal dbSet As DataSet, ByRef dataArray(,) As String)
        ' Both counters are locals, so each call starts filling at column 0, row 0.
        Dim iCol As Integer
        Dim i As Integer

        ' The bounds come from the mXpressPanelTypeData lookups, not from the dataset itself. The
        ' table must not have more than tableColumn+1 columns or tableRow+1 rows, because VB upper
        ' bounds are inclusive.
        Dim tableColumn As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim tableRow As Integer = mXpressPanelTypeData.tableRows(tableName)


        ' Preserve can change only the last (row) dimension of an existing array, so an array that
        ' is not Nothing must already have the same column bound.
        ReDim Preserve dataArray(tableColumn, tableRow)

        For Each dbRow As DataRow In dbSet.Tables(tableName).Rows
            For Each dbColumn As DataColumn In dbSet.Tables(tableName).Columns
                ' The array is indexed (column, row). For example, the fourth field of the second
                ' row lands in dataArray(3, 1). A DBNull field becomes an empty string.
                dataArray(iCol, i) = Trim(dbRow(dbColumn).ToString)
                iCol += 1
            Next
            iCol = 0
            i += 1
        Next
        i = 0
    End Sub
    '==========================================================================================================
    Private Sub FillTypeElementOptionsData(ByVal tableName As String)
        ' /* Fills in data information for PanelTypeElementOptions
        '----------------------------------------------------------------------------------------------------

        Dim iCol As Integer
        Dim i As Integer

        ' Uses the same column-by-row copy as FillDataArray, but it is fixed to
        ' dsTypeElementOptions and PanelTypeElementOptionData. tableName picks both the table and
        ' its bounds.
        Dim tableColumn As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim tableRow As Integer = mXpressPanelTypeData.tableRows(tableName)


        ReDim Preserve PanelTypeElementOptionData(tableColumn, tableRow)

        For Each dbRow As DataRow In dsTypeElementOptions.Tables(tableName).Rows
            For Each dbColumn As DataColumn In dsTypeElementOptions.Tables(tableName).Columns
                PanelTypeElementOptionData(iCol, i) = Trim(dbRow(dbColumn).ToString)
                iCol += 1
            Next
            iCol = 0
            i += 1
        Next
        i = 0
    End Sub
    '==========================================================================================================
    Private Sub FillPanelToptrimOptionsData(ByVal tableName As String)
        ' /* Fills in data information for PanelToptrimOptions
        '----------------------------------------------------------------------------------------------------

        Dim iCol As Integer
        Dim i As Integer

        ' Uses the same copy pattern, fixed to dsPanelToptrimOptions and PanelToptrimOptionData.
        Dim tableColumn As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim tableRow As Integer = mXpressPanelTypeData.tableRows(tableName)


        ReDim Preserve PanelToptrimOptionData(tableColumn, tableRow)

        For Each dbRow As DataRow In dsPanelToptrimOptions.Tables(tableName).Rows
            For Each dbColumn As DataColumn In dsPanelToptrimOptions.Tables(tableName).Columns
                PanelToptrimOptionData(iCol, i) = Trim(dbRow(dbColumn).ToString)
                iCol += 1
            Next
            iCol = 0
            i += 1
        Next
        i = 0
    End Sub
    '==========================================================================================================
    Private Sub FillPanelElementData(ByVal tableName As String)
        ' /* Fills in data information for PanelElements
        '----------------------------------------------------------------------------------------------------

        Dim iCol As Integer
        Dim i As Integer

        ' Uses the same copy pattern, fixed to dsPanelElements and PanelElementData.
        Dim tableColumn As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim tableRow As Integer = mXpressPanelTypeData.tableRows(tableName)


        ReDim Preserve PanelElementData(tableColumn, tableRow)

        For Each dbRow As DataRow In dsPanelElements.Tables(tableName).Rows
            For Each dbColumn As DataColumn In dsPanelElements.Tables(tableName).Columns
                PanelElementData(iCol, i) = Trim(dbRow(dbColumn).ToString)
                iCol += 1
            Next
            iCol = 0
            i += 1
        Next
        i = 0
    End Sub
    '==========================================================================================================
    Private Sub FillPanelToptrimData(ByVal tableName As String)
        ' /* Fills in data information for PanelToptrim
        '----------------------------------------------------------------------------------------------------

        Dim iCol As Integer
        Dim i As Integer

        ' Uses the same copy pattern, fixed to dsPanelToptrim and PanelToptrimData.
        Dim tableColumn As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim tableRow As Integer = mXpressPanelTypeData.tableRows(tableName)


        ReDim Preserve PanelToptrimData(tableColumn, tableRow)

        For Each dbRow As DataRow In dsPanelToptrim.Tables(tableName).Rows
            For Each dbColumn As DataColumn In dsPanelToptrim.Tables(tableName).Columns
                PanelToptrimData(iCol, i) = Trim(dbRow(dbColumn).ToString)
                iCol += 1
            Next
            iCol = 0
            i += 1
        Next
        i = 0
    End Sub
    '==========================================================================================================

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' /* Process the panel type selected for import.
        '----------------------------------------------

        Dim i As Integer
        ' When the list is empty, n is -1: the ReDim gives a zero-length array, the loop does not
        ' run, and the warning appears.
        Dim n As Integer = chklstPanelType.Items.Count - 1


        ' There is one slot per list item. Unchecked items leave Nothing at their position, so
        ' each name stays aligned with its list index.
        ReDim ImportPanelTypeName(n)

        ' /* Process all the panel types.
        With chklstPanelType
            For i = 0 To n
                ' /* Get all the panel type selected.
                If .GetItemCheckState(i) = CheckState.Checked Then
                    ' This stores the last list index, not i, whenever any item is checked. For
                    ' example, with five items and items 1 and 3 checked, the index becomes 4 and
                    ' the names are (Nothing, B, Nothing, D, Nothing).
                    ImportPanelTypeIndex = n
                    ImportPanelTypeName(i) = .Items(i).ToString
                End If
            Next

        End With

        ' A value still at -1 (set by Load) means no item was checked.
        If ImportPanelTypeIndex < 0 Then
            MsgBox("Please select panel type(s) to import.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Importing  panel type form mdb files")
        Else
            ' /* Close the form.
            Me.Visible = False
            Me.Close()
        End If

        ' After the warning, this turns Import off on the next timer tick until a check change
        ' sets the flag again.
        Checked = False

    End Sub

    Private Sub chklstPanelType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklstPanelType.SelectedIndexChanged
        Dim cnt As Integer

        ' The flag is rebuilt by scanning for the first checked item and stopping there.
        Checked = False
        For cnt = 0 To chklstPanelType.Items.Count - 1
            If chklstPanelType.GetItemChecked(cnt) Then
                Checked = True
                Exit For
            End If
        Next

    End Sub

    Private Sub chklstPanelType_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles chklstPanelType.ItemCheck
        Dim cnt As Integer

        ' The item being changed still holds its old state here, so use the new value for it.
        Checked = (e.NewValue = CheckState.Checked)
        For cnt = 0 To chklstPanelType.Items.Count - 1
            ' For example, unchecking the only checked item gives False from NewValue, and the
            ' scan skips that item's stale True, so the flag stays False.
            If cnt <> e.Index AndAlso chklstPanelType.GetItemChecked(cnt) Then
                Checked = True
                Exit For
            End If
        Next

    End Sub

    Private Sub tmChecker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmChecker.Tick
        ' The button follows the flag only at tick intervals, so it can lag a check change by up
        ' to one interval.
        If Checked = True Then
            btnImport.Enabled = True
        Else
            btnImport.Enabled = False
        End If
    End Sub
    Private Sub frmImporting_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Restores the cursor and clears Wait once the form is actually on screen.
        Me.Cursor = Cursors.Default
        Wait = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Resetting the index to -1 makes FormClosed raise Cancel even if items were checked.
        ImportPanelTypeIndex = -1
        Me.Visible = False
        Me.Close()
    End Sub

    Private Sub frmImporting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any close with the index at -1, including the title-bar button, sets Cancel. A
        ' successful Import leaves Cancel unchanged.
        If ImportPanelTypeIndex = -1 Then Cancel = True
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        For cnt As Integer = 0 To Me.chklstPanelType.Items.Count - 1
            ' Each SetItemChecked call raises ItemCheck, which recomputes the flag. The assignment
            ' after the loop then forces it True, even when the list has no items.
            Me.chklstPanelType.SetItemChecked(cnt, True)

        Next
        Checked = True

    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        ' This only repaints the list; it does not reload items or data.
        Me.chklstPanelType.Refresh()

    End Sub

    Private Sub mnuClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearAll.Click
        For cnt As Integer = 0 To Me.chklstPanelType.Items.Count - 1
            Me.chklstPanelType.SetItemChecked(cnt, False)

        Next
        ' Each SetItemChecked call above already drives the flag through ItemCheck; this makes the
        ' final state explicit.
        Checked = False

    End Sub

#End Region

End Class
