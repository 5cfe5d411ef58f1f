' Loads panel catalog data from a Jet database file into one DataSet that each instance keeps for
' its lifetime. Each Get method builds a SELECT limited to the TLE and TQL catalogs and binds any
' part-number arguments as positional parameters. It then fills a named table in that DataSet and
' returns the same DataSet, so callers read each result by its table name. The constructor must
' run first, because it stores the path the connection string is built from and publishes the
' instance through the shared DataModule field.
Imports System.Data.OleDb
Public Class cXpressPanelTypeData
    Private mDataPath As String
    Private conn As OleDbConnection
    'to hold data from tables
    Private ds As New DataSet


    ''' <summary>
    ''' Holds whichever instance was constructed most recently, so other code can reach the loaded
    ''' data without passing the object around; a second New replaces the earlier reference.
    ''' </summary>
    Public Shared DataModule As cXpressPanelTypeData
    Public Sub New(ByVal sDatapath As String)
        ' The path must be stored before GetConnection runs, since the connection string is built
        ' from it.
        mDataPath = sDatapath

        DataModule = Me
        ' The connection is built once per instance and shared by every query method below, which
        ' close it after each query; a closed connection opens again on the next Fill.
        conn = GetConnection()
    End Sub
    'used by all DataModule Functions
    Private Function GetConnection() As OleDb.OleDbConnection
        ' Uses the Jet 4.0 OLE DB provider with the stored file path as the data source; nothing
        ' is opened here, the adapters open the connection when they fill.
        Return New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0" _
                         & ";Data Source=" & mDataPath)
    End Function



    'Retrieve all panel types
    Public Function GetPanelTypes() As DataSet

        ' Forwards the catalog code held in mDeclare.CatalogCode to the overload below.
        Return GetPanelTypes(mDeclare.CatalogCode)
    End Function
    'Retrieve all panel types
    Public Function GetPanelTypes(ByVal CateCode As String) As DataSet
        Try

            ' Joins each type header to its catalog so that the catalog code can be filtered on.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeHeaders.Description, TypeHeaders.Type, TypeHeaders.BaseHeight, Catalogs.Code"
            Str = Str & " FROM Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID "
            ' Doubled quotes inside the VB string become literal quotes, so Jet sees "TLE" and
            ' "TQL" as text constants; every query in this class keeps to these two catalogs.
            Str = Str & "WHERE ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL"") "
            Str = Str & " ORDER BY TypeHeaders.Name"


            ' The adapter uses the instance's shared connection, and Fill opens it if it is
            ' closed.
            Dim adapt As New OleDbDataAdapter(Str, conn)
            Try
                ' Filling a table name that already exists adds the new rows to it, and no primary
                ' key is loaded to merge them, so calling this twice on one instance leaves each
                ' panel type in the table twice.
                adapt.Fill(ds, "panelTypes")
            Finally

                adapt.Dispose()
            End Try

            ' The whole DataSet comes back, including tables filled by earlier calls on this
            ' instance.
            Return ds
        Finally

            ' Runs whether or not the query throws, so a failed Fill does not leave the connection
            ' open; closing a connection that is already closed is allowed.
            conn.Close()
        End Try
    End Function
    'Retrieve all panel frame options
    Public Function GetPanelFrameOptions() As DataSet
        Try

            ' ON is a reserved word in SQL, so its alias must be bracketed; renaming any alias
            ' renames the column in the filled table.
            Dim Str As String = "SELECT Items.PanelTypeName, Finishes.Code AS [ON], Finishes.Description AS OD, Finishes.Upcharge AS UL, Finishes.Order, Finishes.GroupDescr AS OG, Items.Description AS PD, Finishes.Level, Items.PN"
            Str = Str & " FROM (Catalogs INNER JOIN Items ON Catalogs.ID = Items.CatalogID) INNER JOIN Finishes ON Items.ID = Finishes.Link_ID "
            ' Only items whose Type is nonzero are kept, and each item appears once for every
            ' finish linked to it through Link_ID.
            Str = Str & "WHERE(((Items.Type) <> 0) And ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL"")) "
            ' Sorting by item ID after the panel type name keeps each item's finishes together,
            ' listed by Order and then Level.
            Str = Str & "ORDER BY Items.PanelTypeName, Items.ID, Finishes.Order, Finishes.Level "



            Dim adapt As New OleDbDataAdapter(Str, conn)
            Try
                adapt.Fill(ds, "PanelFrameOptions")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
    'Retrieve all add-on panels
    Public Function GetAddOnPanels(ByVal KPOW1 As String, ByVal KPOW2 As String, ByVal KPOW3 As String, ByVal KPOF1 As String, ByVal KPOF2 As String, ByVal KPOF3 As String) As DataSet
        Try

            ' Returns one row per type element whose PN equals one of the six arguments, together
            ' with its type header name.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElements.Height, TypeElements.Order "
            Str = Str & " FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN TypeElements ON TypeHeaders.ID = TypeElements.TypeID "
            ' Jet treats the bracketed names as parameters because no such columns exist; the OLE
            ' DB provider binds them by position, not by name, so the Add calls below must stay in
            ' the order the placeholders appear here.
            Str = Str & "WHERE (((TypeElements.PN)=[@KPOW1] Or (TypeElements.PN)=[@KPOW2] " & "" & " Or (TypeElements.PN)=[@KPOW3] Or (TypeElements.PN)=[@KPOF1] Or (TypeElements.PN)=[@KPOF2] Or (TypeElements.PN)=[@KPOF3]) AND ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL"")) "
            Str = Str & "ORDER BY TypeHeaders.Name, TypeElements.Order"


            Dim adapt As New OleDbDataAdapter(Str, conn)
            'Defined params is required
            adapt.SelectCommand.Parameters.Add("@KPOW1", OleDbType.Char)
            ' An element matches when its PN equals any one of the six values; passing the same
            ' value in two arguments does not duplicate its row.
            adapt.SelectCommand.Parameters("@KPOW1").Value = KPOW1
            adapt.SelectCommand.Parameters.Add("@KPOW2", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOW2").Value = KPOW2
            adapt.SelectCommand.Parameters.Add("@KPOW3", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOW3").Value = KPOW3
            adapt.SelectCommand.Parameters.Add("@KPOF1", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOF1").Value = KPOF1
            adapt.SelectCommand.Parameters.Add("@KPOF2", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOF2").Value = KPOF2
            adapt.SelectCommand.Parameters.Add("@KPOF3", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOF3").Value = KPOF3

            Try
                adapt.Fill(ds, "AddOnPanels")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
    'Retrieve all add-on panel options
    Public Function GetAddOnPanelOptions(ByVal KPOW1 As String, ByVal KPOW2 As String, ByVal KPOW3 As String, ByVal KPOF1 As String, ByVal KPOF2 As String, ByVal KPOF3 As String) As DataSet
        Try

            ' Each element is joined to its finishes, so one element with three finishes yields
            ' three rows; the two Order columns are renamed OptionOrder and VerticalOrder so both
            ' survive in one row.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElemFinishes.Order AS OptionOrder, TypeElemFinishes.Code, TypeElemFinishes.Description, TypeElemFinishes.GroupDescr, TypeElemFinishes.Upcharge, TypeElements.PD, TypeElements.Order AS VerticalOrder, TypeElemFinishes.Level"
            Str = Str & " FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN (TypeElements INNER JOIN TypeElemFinishes ON TypeElements.ID = TypeElemFinishes.Link_ID) ON TypeHeaders.ID = TypeElements.TypeID "
            Str = Str & "WHERE (((TypeElements.PN)=[@KPOW1] Or (TypeElements.PN)=[@KPOW2]" & "" & " Or (TypeElements.PN)=[@KPOW3] Or (TypeElements.PN)=[@KPOF1] Or (TypeElements.PN)=[@KPOF2] Or (TypeElements.PN)=[@KPOF3]) AND ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL"")) "
            ' Rows group by header name and element, then list finishes in option order; the
            ' element's own Order only breaks ties after that.
            Str = Str & " ORDER BY TypeHeaders.Name, TypeElements.ID, TypeElemFinishes.Order, TypeElements.Order, TypeElemFinishes.Level"

            Dim adapt As New OleDbDataAdapter(Str, conn)
            'Defined params is required
            adapt.SelectCommand.Parameters.Add("@KPOW1", OleDbType.Char)
            ' Same positional binding as in GetAddOnPanels: these Add calls must follow the order
            ' of the placeholders in the WHERE clause.
            adapt.SelectCommand.Parameters("@KPOW1").Value = KPOW1
            adapt.SelectCommand.Parameters.Add("@KPOW2", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOW2").Value = KPOW2
            adapt.SelectCommand.Parameters.Add("@KPOW3", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOW3").Value = KPOW3
            adapt.SelectCommand.Parameters.Add("@KPOF1", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOF1").Value = KPOF1
            adapt.SelectCommand.Parameters.Add("@KPOF2", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOF2").Value = KPOF2
            adapt.SelectCommand.Parameters.Add("@KPOF3", OleDbType.Char)
            adapt.SelectCommand.Parameters("@KPOF3").Value = KPOF3

            Try
                adapt.Fill(ds, "AddOnPanelOptions")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
    'Retrieve the top trims
    Public Function GetTopTrim(ByVal ST As String, ByVal SQR As String) As DataSet
        Try

            ' Returns the header name, PN and PD of elements whose PN equals either argument; with
            ' no ORDER BY, the row order is whatever Jet returns.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElements.PD"
            Str = Str & " FROM Catalogs INNER JOIN (TypeHeaders INNER JOIN TypeElements ON TypeHeaders.ID = TypeElements.TypeID) ON Catalogs.ID = TypeHeaders.CatalogID"
            Str = Str & " WHERE (((TypeElements.PN)=@ST Or (TypeElements.PN)=@SQR) AND ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL"")) "

            Dim adapt As New OleDbDataAdapter(Str, conn)
            'Defined params is required
            adapt.SelectCommand.Parameters.Add("@ST", OleDbType.Char)
            ' Two values, added in the same order as @ST and @SQR appear in the WHERE clause.
            adapt.SelectCommand.Parameters("@ST").Value = ST
            adapt.SelectCommand.Parameters.Add("@SQR", OleDbType.Char)
            adapt.SelectCommand.Parameters("@SQR").Value = SQR
            Try
                adapt.Fill(ds, "Toptrim")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
    'Retrieve the top trim options
    Public Function GetTopTrimOptions(ByVal ST As String, ByVal SQR As String) As DataSet
        Try

            ' Uses the same join as GetAddOnPanelOptions but is limited to two part numbers; Order
            ' is not aliased here, so that column keeps the name Order.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElemFinishes.Order, TypeElemFinishes.Code, TypeElemFinishes.Description, TypeElemFinishes.GroupDescr, TypeElemFinishes.Upcharge, TypeElements.PD, TypeElemFinishes.Level"
            Str = Str & " FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN (TypeElements INNER JOIN TypeElemFinishes ON TypeElements.ID = TypeElemFinishes.Link_ID) ON TypeHeaders.ID = TypeElements.TypeID"
            Str = Str & " WHERE (((TypeElements.PN)=[@ST] Or (TypeElements.PN)=[@SQR]) AND ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL""))"
            Str = Str & " ORDER BY TypeHeaders.Name, TypeElements.ID, TypeElemFinishes.Order, TypeElemFinishes.Level"


            Dim adapt As New OleDbDataAdapter(Str, conn)
            'Defined params is required
            adapt.SelectCommand.Parameters.Add("@ST", OleDbType.Char)
            adapt.SelectCommand.Parameters("@ST").Value = ST
            adapt.SelectCommand.Parameters.Add("@SQR", OleDbType.Char)
            adapt.SelectCommand.Parameters("@SQR").Value = SQR
            Try
                adapt.Fill(ds, "ToptrimOptions")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
    'Retrieve the type elements
    Public Function GetTypeElements(ByVal PlaceHold0 As String, ByVal placeHold1 As String, ByVal placeHold2 As String, ByVal placeHold3 As String) As DataSet
        Try

            ' Lists elements outside the four excluded part numbers, sorted by header name, then
            ' element Order, then Side.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeElements.Order, TypeElements.Side, TypeElements.Height, TypeElements.PN, TypeElements.PD, TypeElements.ID AS ElementID "
            Str = Str & "FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN TypeElements ON TypeHeaders.ID = TypeElements.TypeID "
            ' These four arguments exclude part numbers rather than select them; under SQL
            ' comparison rules, a row whose PN is Null fails every <> test and is dropped too.
            Str = Str & "WHERE (((TypeElements.Side)<>2) AND ((TypeElements.PN)<>[@PlaceHold0] And (TypeElements.PN)<>[@placeHold1] And (TypeElements.PN)<>[@placeHold2] And (TypeElements.PN)<>[@placeHold3]) AND ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL"")) "
            Str = Str & "ORDER BY TypeHeaders.Name, TypeElements.Order, TypeElements.Side"
            Dim adapt As New OleDbDataAdapter(Str, conn)

            ' The parameter names differ in case from the SQL text, which does not matter because
            ' binding is by position; the four must still be added in placeholder order.
            adapt.SelectCommand.Parameters.Add("@placeHold0", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold0").Value = PlaceHold0
            adapt.SelectCommand.Parameters.Add("@placeHold1", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold1").Value = placeHold1
            adapt.SelectCommand.Parameters.Add("@placeHold2", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold2").Value = placeHold2
            adapt.SelectCommand.Parameters.Add("@placeHold3", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold3").Value = placeHold3

            Try
                adapt.Fill(ds, "TypeElements")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
    'Retrieve the type element options
    Public Function GetTypeElementOptions(ByVal PlaceHold0 As String, ByVal placeHold1 As String, ByVal placeHold2 As String, ByVal placeHold3 As String) As DataSet
        Try

            ' The aliases [ON], OD, OG and UL match those of GetPanelFrameOptions, so both result
            ' tables use the same column names for the finish fields.
            Dim Str As String = "SELECT TypeHeaders.Name, TypeElements.ID, TypeElements.PN, TypeElemFinishes.Order AS OptionOrder, " &
                "TypeElemFinishes.Code AS [ON], TypeElemFinishes.Description AS OD, TypeElemFinishes.GroupDescr AS OG, TypeElemFinishes.Upcharge AS UL, " &
                "TypeElements.PD, TypeElemFinishes.Level"
            Str = Str & " FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN (TypeElements INNER JOIN TypeElemFinishes ON TypeElements.ID = TypeElemFinishes.Link_ID) ON TypeHeaders.ID = TypeElements.TypeID"
            ' Besides the four excluded part numbers and Side 2, this also drops every header
            ' whose BaseHeight is 6, a filter that GetTypeElements does not apply.
            Str = Str & " WHERE (((TypeElements.PN)<>[@placeHold0] And (TypeElements.PN)<>[@placeHold1] And (TypeElements.PN)<>[@placeHold2] And (TypeElements.PN)<>[@placeHold3]) AND ((TypeHeaders.BaseHeight)<>6 ) AND ((TypeElements.Side)<>2) AND ((Catalogs.Code) = ""TLE"" Or (Catalogs.Code) = ""TQL""))"

            ' Element ID sorts descending here, so within one header the highest ID comes first,
            ' with its finishes in Order and then Level.
            Str = Str & " ORDER BY TypeHeaders.Name, TypeElements.ID DESC , TypeElemFinishes.Order, TypeElemFinishes.Level, TypeElements.Order, TypeElements.Side"


            Dim adapt As New OleDbDataAdapter(Str, conn)

            adapt.SelectCommand.Parameters.Add("@placeHold0", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold0").Value = PlaceHold0
            adapt.SelectCommand.Parameters.Add("@placeHold1", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold1").Value = placeHold1
            adapt.SelectCommand.Parameters.Add("@placeHold2", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold2").Value = placeHold2
            adapt.SelectCommand.Parameters.Add("@placeHold3", OleDbType.Char)
            adapt.SelectCommand.Parameters("@placeHold3").Value = placeHold3
            Try
                ' Fills "TypeElementOptions"; a second call on the same instance adds another copy
                ' of the rows to that table.
                adapt.Fill(ds, "TypeElementOptions")
            Finally

                adapt.Dispose()
            End Try

            Return ds
        Finally

            conn.Close()
        End Try
    End Function
End Class
