''' <summary>
''' Lets the user pick which panel types to import and passes the choice to the rest of the program
''' through shared fields in mDeclare. On load it resets the shared selection. For an Xpress import
''' it also clears the panel arrays, loads the panel type tables from mDeclare.importFileName, and
''' copies them into two-dimensional string arrays. For a ProjectPty import it lists the names
''' already held in mImport.PanelTypeName. The check-list events and menu items keep the Checked
''' flag up to date, and a timer polls that flag to enable or disable Import. Import records the
''' checked names and closes the form, while Cancel or any close with ImportPanelTypeIndex still at
''' -1 ends with mDeclare.Cancel set to True.
''' </summary>
Public Class frmImporting
    ''' <summary>
    ''' True while at least one list item is checked; tmChecker_Tick reads it to set whether Import
    ''' is enabled.
    ''' </summary>
    Private Checked As Boolean

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starting at -1 means that closing the form without a successful Import is read as a
        ' cancel by frmImporting_FormClosed.
        mDeclare.ImportPanelTypeName = Nothing
        mDeclare.ImportPanelTypeIndex = -1
        ' The arrays are cleared before the refill because ReDim Preserve in FillDataArray can
        ' only change the last dimension of an existing array; starting from Nothing lets each
        ' table set both sizes.
        If mImport.ImportPanelType = mImport.ImportInfo.Xpress Then
            mDeclare.PanelFrameData = Nothing
            mDeclare.PanelToptrimData = Nothing
            mDeclare.PanelElementData = Nothing
            mDeclare.PanelToptrimOptionData = Nothing
            mDeclare.PanelFrameOptionData = Nothing
            mDeclare.PanelTypeElementOptionData = Nothing
            mDeclare.PanelAddOnData = Nothing
            mDeclare.PanelAddOnOPtionData = Nothing
            DisplayPanelFrameTypes()
        Else
            ' Any other import type leaves the list empty; the names are cast to Object() because
            ' AddRange takes an object array.
            If mImport.ImportPanelType = mImport.ImportInfo.ProjectPty Then chklstPanelType.Items.AddRange(CType(mImport.PanelTypeName, Object()))
        End If

    End Sub

    ''' <summary>
    ''' Lists the first column of every panelTypes row, then loads seven related tables, all
    ''' filtered by mDeclare.CatalogCode. Each query uses a fresh cXpressPanelTypeData over the same
    ''' import file, stored in the shared DataModule. Finally it copies all eight tables into the
    ''' mDeclare arrays.
    ''' </summary>
    Private Sub DisplayPanelFrameTypes()
        Dim dR As DataRow
        chklstPanelType.Items.Clear()
        For Each dR In mDeclare.dsPanelTypes.Tables("panelTypes").Rows
            ' List items follow table row order, so list index i corresponds to row i of
            ' panelTypes and to column i of PanelFrameData.
            chklstPanelType.Items.Add(dR.Item(0).ToString)
        Next

        'get panel toptrim
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsPanelToptrim = cXpressPanelTypeData.DataModule.GetTopTrim(mDeclare.CatalogCode)

        'get panel type element
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsPanelElements = cXpressPanelTypeData.DataModule.GetTypeElements _
          ("< >", "^", " ", "~", mDeclare.CatalogCode)

        'get panel toptrim options
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsPanelToptrimOptions = cXpressPanelTypeData.DataModule.GetTopTrimOptions(mDeclare.CatalogCode)

        'get panel frame options
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsPanelFrameOptions = cXpressPanelTypeData.DataModule.GetPanelFrameOptions(mDeclare.CatalogCode)

        'get type element options
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsTypeElementOptions = cXpressPanelTypeData.DataModule.GetTypeElementOptions _
          ("< >", "^", " ", "~", mDeclare.CatalogCode)

        'get Addon panel
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsAddOnPanel = cXpressPanelTypeData.DataModule.GetAddOnPanels(mDeclare.CatalogCode)

        'get addon panel options
        cXpressPanelTypeData.DataModule = New cXpressPanelTypeData(mDeclare.importFileName)
        mDeclare.dsAddOnPanelOptions = cXpressPanelTypeData.DataModule.GetAddOnPanelOptions(mDeclare.CatalogCode)

        'fill data into array
        FillDataArray("panelTypes", mDeclare.dsPanelTypes, mDeclare.PanelFrameData)
        'fill data into array toptrim
        FillDataArray("Toptrim", mDeclare.dsPanelToptrim, mDeclare.PanelToptrimData)
        FillDataArray("TypeElements", mDeclare.dsPanelElements, mDeclare.PanelElementData)
        FillDataArray("ToptrimOptions", mDeclare.dsPanelToptrimOptions, mDeclare.PanelToptrimOptionData)
        FillDataArray("PanelFrameOptions", mDeclare.dsPanelFrameOptions, mDeclare.PanelFrameOptionData)
        FillDataArray("TypeElementOptions", mDeclare.dsTypeElementOptions, mDeclare.PanelTypeElementOptionData)
        FillDataArray("AddOnPanels", mDeclare.dsAddOnPanel, mDeclare.PanelAddOnData)
        FillDataArray("AddOnPanelOptions", mDeclare.dsAddOnPanelOptions, mDeclare.PanelAddOnOPtionData)
    End Sub

    ''' <summary>
    ''' Copies every cell of one table into dataArray(column, row) as trimmed text. The sizes come
    ''' from mXpressPanelTypeData, not from the DataSet, and are used as upper bounds. For example,
    ''' counts of 3 and 2 give a 4 by 3 array; a 3-column, 2-row table fills cells (0..2, 0..1), and
    ''' the rest stay Nothing. A table bigger than its counts would index past the bounds and throw.
    ''' </summary>
    Private Sub FillDataArray(ByVal tableName As String, ByVal dbSet As DataSet, ByRef dataArray(,) As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ' Preserve keeps any values already present; only the second (row) dimension may differ
        ' from an existing array's shape.
        ReDim Preserve dataArray(columns, rows)
        For Each dR In dbSet.Tables(tableName).Rows
            For Each dC In dbSet.Tables(tableName).Columns
                dataArray(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            ' The column index is reset for each row and the row index advances, so the cell order
            ' is row by row, left to right.
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Does the same copy as FillDataArray, but with the dataset and target array fixed to the type
    ''' element options.
    ''' </summary>
    Private Sub FillTypeElementOptionsData(ByVal tableName As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ReDim Preserve mDeclare.PanelTypeElementOptionData(columns, rows)
        For Each dR In mDeclare.dsTypeElementOptions.Tables(tableName).Rows
            For Each dC In mDeclare.dsTypeElementOptions.Tables(tableName).Columns
                mDeclare.PanelTypeElementOptionData(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Same copy as FillDataArray, fixed to dsPanelFrameOptions and PanelFrameOptionData.
    ''' </summary>
    Private Sub FillPanelFrameOptionsData(ByVal tableName As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ReDim Preserve mDeclare.PanelFrameOptionData(columns, rows)
        For Each dR In mDeclare.dsPanelFrameOptions.Tables(tableName).Rows
            For Each dC In mDeclare.dsPanelFrameOptions.Tables(tableName).Columns
                mDeclare.PanelFrameOptionData(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Same copy as FillDataArray, fixed to dsPanelToptrimOptions and PanelToptrimOptionData.
    ''' </summary>
    Private Sub FillPanelToptrimOptionsData(ByVal tableName As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ReDim Preserve mDeclare.PanelToptrimOptionData(columns, rows)
        For Each dR In mDeclare.dsPanelToptrimOptions.Tables(tableName).Rows
            For Each dC In mDeclare.dsPanelToptrimOptions.Tables(tableName).Columns
                mDeclare.PanelToptrimOptionData(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Same copy as FillDataArray, fixed to dsPanelElements and PanelElementData.
    ''' </summary>
    Private Sub FillPanelElementData(ByVal tableName As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ReDim Preserve mDeclare.PanelElementData(columns, rows)
        For Each dR In mDeclare.dsPanelElements.Tables(tableName).Rows
            For Each dC In mDeclare.dsPanelElements.Tables(tableName).Columns
                mDeclare.PanelElementData(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Same copy as FillDataArray, fixed to dsPanelToptrim and PanelToptrimData.
    ''' </summary>
    Private Sub FillPanelToptrimData(ByVal tableName As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ReDim Preserve mDeclare.PanelToptrimData(columns, rows)
        For Each dR In mDeclare.dsPanelToptrim.Tables(tableName).Rows
            For Each dC In mDeclare.dsPanelToptrim.Tables(tableName).Columns
                mDeclare.PanelToptrimData(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Same copy as FillDataArray, fixed to dsPanelTypes and PanelFrameData.
    ''' </summary>
    Private Sub FillPanelFrameData(ByVal tableName As String)
        Dim dR As DataRow
        Dim dC As DataColumn
        Dim i, j As Integer
        Dim columns As Integer = mXpressPanelTypeData.tableColumns(tableName)
        Dim rows As Integer = mXpressPanelTypeData.tableRows(tableName)

        ReDim Preserve mDeclare.PanelFrameData(columns, rows)
        For Each dR In mDeclare.dsPanelTypes.Tables(tableName).Rows
            For Each dC In mDeclare.dsPanelTypes.Tables(tableName).Columns
                mDeclare.PanelFrameData(j, i) = Trim(dR(dC).ToString)
                j += 1
            Next
            j = 0
            i += 1
        Next
        i = 0
    End Sub

    ''' <summary>
    ''' Builds ImportPanelTypeName with one slot per list item. Only checked positions receive a
    ''' name, so readers must skip Nothing entries. For example, with five items and items 1 and 3
    ''' checked, the array has slots 0 to 4, slots 1 and 3 hold names, and ImportPanelTypeIndex
    ''' becomes 4.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim i As Integer
        Dim maxItems As Integer = chklstPanelType.Items.Count - 1
        ReDim mDeclare.ImportPanelTypeName(maxItems)
        ' Any value other than -1 stops FormClosed from flagging a cancel; it stays 0 if nothing
        ' is checked, but then the form stays open.
        mDeclare.ImportPanelTypeIndex = 0
        'dynamically resize the array to store the items
        With chklstPanelType
            For i = 0 To maxItems
                If .GetItemCheckState(i) = CheckState.Checked Then
                    mDeclare.ImportPanelTypeIndex = maxItems
                    mDeclare.ImportPanelTypeName(i) = .Items(i).ToString
                End If
            Next
        End With
        ' The form closes only when something is checked; ImportPanelTypeIndex is already set, so
        ' the close is not treated as a cancel.
        If chklstPanelType.CheckedItems.Count > 0 Then 'If at lease one item is checked then import them
            Me.Visible = False
            Me.Close()
        Else 'If no item was checked
            MsgBox("Please select panel type(s) to import.",
            MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
            "Importing  panel type form mdb files")
        End If
        ' Import is disabled again at the next timer tick until another check event sets the flag.
        Checked = False

    End Sub

    ''' <summary>
    ''' Can only set Checked to True; clearing the flag is left to ItemCheck and Clear All.
    ''' </summary>
    Private Sub chklstPanelType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklstPanelType.SelectedIndexChanged
        Dim i As Integer
        With chklstPanelType
            For i = 0 To .Items.Count - 1
                If .GetItemChecked(i) = True Then
                    Checked = True
                    Exit For
                End If
            Next
        End With
    End Sub

    Private Sub chklstPanelType_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles chklstPanelType.ItemCheck
        Dim i As Integer
        ' The item being changed still holds its old state here, so its new value is used.
        Checked = (e.NewValue = CheckState.Checked)
        With chklstPanelType
            For i = 0 To .Items.Count - 1
                ' The item being toggled is skipped because GetItemChecked still reports its old
                ' state.
                If i <> e.Index AndAlso .GetItemChecked(i) Then
                    Checked = True
                    Exit For
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' The button state follows Checked only when the timer fires, so it can lag a check change by
    ''' one timer interval.
    ''' </summary>
    Private Sub tmChecker_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmChecker.Tick
        If Checked = True Then
            btnImport.Enabled = True
        Else
            btnImport.Enabled = False
        End If
    End Sub

    Private Sub frmImporting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.Default
        ' Clears the shared Wait flag once the form is first displayed.
        mDeclare.Wait = False
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' -1 makes FormClosed set mDeclare.Cancel.
        mDeclare.ImportPanelTypeIndex = -1
        Me.Visible = False
        Me.Close()
    End Sub

    Private Sub frmImporting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Cancel is only ever set here, never cleared, so its earlier value carries over after a
        ' successful Import.
        If mDeclare.ImportPanelTypeIndex = -1 Then
            mDeclare.Cancel = True
        End If
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        Dim i As Integer
        For i = 0 To chklstPanelType.Items.Count - 1
            ' Each SetItemChecked call raises ItemCheck, which also updates Checked.
            chklstPanelType.SetItemChecked(i, True)
        Next
        Checked = True
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        ' Only repaints the list; it does not reload the panel types.
        chklstPanelType.Refresh()
    End Sub

    Private Sub mnuClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClearAll.Click
        Dim i As Integer
        For i = 0 To chklstPanelType.Items.Count - 1
            ' Each uncheck raises ItemCheck, and the flag is then cleared outright so the timer
            ' disables Import.
            chklstPanelType.SetItemChecked(i, False)
        Next
        Checked = False
    End Sub

End Class
