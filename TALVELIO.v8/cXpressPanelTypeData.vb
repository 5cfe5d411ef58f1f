''' <summary>
''' Reads catalog data for panel types, add-on panels, top trim, frames and type elements, with
''' their finish options, from an Access database through the Jet 4.0 OLE DB provider. The
''' constructor stores the database path, builds one unopened connection and publishes the instance
''' through the shared DataModule field. Each query method runs a parameterised SELECT filtered by a
''' catalog code and fills one named table in a single DataSet that all methods share. Every method
''' returns that same DataSet, so tables filled by earlier calls stay available to later callers.
''' </summary>
Public Class cXpressPanelTypeData

    ''' <summary>
    ''' Path to the database file, placed after "Data Source=" in the connection string.
    ''' </summary>
    Private mDataPath As String
    ''' <summary>
    ''' One connection shared by every query; the adapters open it as needed and each method closes
    ''' it in its Finally block.
    ''' </summary>
    Private conn As OleDb.OleDbConnection
    ''' <summary>
    ''' Shared by all query methods; each adds rows to its own table name, and a repeated call adds
    ''' its rows to the table already there.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Holds the most recently constructed instance, so a second construction replaces the one
    ''' other code reaches through this field.
    ''' </summary>
    Public Shared DataModule As cXpressPanelTypeData

    ''' <summary>
    ''' Only creates the connection object; nothing touches the file until a query method runs Fill.
    ''' </summary>
    Sub New(ByVal sDatapath As String)
        mDataPath = sDatapath
        DataModule = Me
        conn = GetConnection()
    End Sub

    ''' <summary>
    ''' The path is concatenated as it stands, with no quoting, so it goes into the connection
    ''' string exactly as given.
    ''' </summary>
    Private Function GetConnection() As OleDb.OleDbConnection
        Return New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mDataPath)
    End Function

    ''' <summary>
    ''' Uses the catalog code held in mDeclare.CatalogCode and fills the same "panelTypes" table as
    ''' the overload below.
    ''' </summary>
    Public Function GetPanelTypes() As DataSet
        Return GetPanelTypes(mDeclare.CatalogCode)
    End Function

    ''' <summary>
    ''' OLE DB binds parameters by position, not by name, so the order of Parameters.Add calls must
    ''' match the order in which the markers appear in the SQL text.
    ''' </summary>
    Public Function GetPanelTypes(ByVal CateCode As String) As DataSet
        Dim sql As String

        Try
            ' Excludes headers whose Type is 11 and keeps only headers of the catalog whose Code
            ' matches; an unmatched code fills an empty table.
            sql = "SELECT TypeHeaders.Name, TypeHeaders.Description, TypeHeaders.Type, TypeHeaders.BaseHeight ,TypeHeaders.TotalHeight FROM Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID WHERE (TypeHeaders.Type)<>11 AND ((Catalogs.Code)=@code)  ORDER BY TypeHeaders.Name"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@code", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@code").Value = CateCode
            Using da
                ' Fill opens the closed connection itself and closes it again afterwards; the
                ' Finally block still closes it if Fill throws.
                da.Fill(ds, "panelTypes")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

    '****************Parts list *********************
    Public Function GetAddOnPanels(ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            ' Keeps Side 2 elements whose Height is not 4; GetTopTrim takes the Height 4 rows, so
            ' between them the two methods cover every Side 2 element of the catalog.
            sql = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElements.Height, TypeElements.Order FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN TypeElements ON TypeHeaders.ID = TypeElements.TypeID WHERE (((TypeElements.Height)<>4) AND ((TypeElements.Side)=2) AND ((Catalogs.Code)=[@CatCode])) ORDER BY TypeHeaders.Name, TypeElements.Height"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            Using da
                da.Fill(ds, "AddOnPanels")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same element filter as GetAddOnPanels, joined to each element's finish rows, so an element
    ''' with no finish rows adds nothing here.
    ''' </summary>
    Public Function GetAddOnPanelOptions(ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            ' Ordering by element ID and then Level keeps all finishes of one element together in
            ' ascending Level.
            sql = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElemFinishes.Order AS [Option Order], TypeElemFinishes.Code AS [ON], TypeElemFinishes.Description AS OD, TypeElemFinishes.GroupDescr AS OG, TypeElemFinishes.Upcharge AS OL, TypeElements.PD, TypeElements.Order AS [VT Order], TypeElemFinishes.Level FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN (TypeElements INNER JOIN TypeElemFinishes ON TypeElements.ID = TypeElemFinishes.Link_ID) ON TypeHeaders.ID = TypeElements.TypeID WHERE (((TypeElements.Side)=2) AND ((Catalogs.Code)=[@CatCode]) AND ((TypeElements.Height)<>4)) ORDER BY TypeHeaders.Name, TypeElements.ID, TypeElemFinishes.Level"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            Using da
                da.Fill(ds, "AddOnPanelOptions")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reads from the Items and Finishes tables, not the TypeHeaders tables, and keeps items whose
    ''' Type is neither 0 nor 11.
    ''' </summary>
    Public Function GetPanelFrameOptions(ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            ' Each option is listed under the item's PanelTypeName, with Items.Description
            ' returned as PD.
            sql = "SELECT Items.PanelTypeName, Finishes.Code AS [ON], Finishes.Description AS OD, Finishes.Upcharge AS OL, Finishes.Order, Finishes.GroupDescr AS OG, Items.Description AS PD, Finishes.Level FROM (Catalogs INNER JOIN Items ON Catalogs.ID = Items.CatalogID) INNER JOIN Finishes ON Items.ID = Finishes.Link_ID WHERE (((Items.Type)<>0 And (Items.Type)<>11) AND ((Catalogs.Code)=[@CatCode])) ORDER BY Items.PanelTypeName, Items.ID, Finishes.Order, Finishes.Level"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            Using da
                da.Fill(ds, "PanelFrameOptions")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Keeps only Side 2 elements with Height 4, the rows that GetAddOnPanels leaves out.
    ''' </summary>
    Public Function GetTopTrim(ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            sql = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElements.PD FROM Catalogs INNER JOIN (TypeHeaders INNER JOIN TypeElements ON TypeHeaders.ID = TypeElements.TypeID) ON Catalogs.ID = TypeHeaders.CatalogID WHERE (((TypeElements.Side)=2) AND ((Catalogs.Code)=[@CatCode]) AND ((TypeElements.Height)=4)) ORDER BY TypeHeaders.Name"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            Using da
                da.Fill(ds, "Toptrim")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Same element filter as GetTopTrim, with finish rows joined and returned under their plain
    ''' column names rather than the aliases used by the other option queries.
    ''' </summary>
    Public Function GetTopTrimOptions(ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            sql = "SELECT TypeHeaders.Name, TypeElements.PN, TypeElemFinishes.Order, TypeElemFinishes.Code, TypeElemFinishes.Description, TypeElemFinishes.GroupDescr, TypeElemFinishes.Upcharge, TypeElements.PD, TypeElemFinishes.Level FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN (TypeElements INNER JOIN TypeElemFinishes ON TypeElements.ID = TypeElemFinishes.Link_ID) ON TypeHeaders.ID = TypeElements.TypeID WHERE (((TypeElements.Side)=2) AND ((Catalogs.Code)=[@CatCode]) AND ((TypeElements.Height)=4)) ORDER BY TypeHeaders.Name, TypeElements.ID, TypeElemFinishes.Order, TypeElemFinishes.Level"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            Using da
                da.Fill(ds, "ToptrimOptions")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' The four placeholder values are part numbers excluded from the result; each one must be
    ''' supplied, because a row survives only if its PN differs from all four.
    ''' </summary>
    Public Function GetTypeElements(ByVal PlaceHold0 As String, ByVal placeHold1 As String, ByVal placeHold2 As String, ByVal placeHold3 As String, ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            ' Besides the four excluded part numbers, drops Side 2 elements and headers with
            ' BaseHeight 15 or 6. An element whose PN is Null fails every <> test and is also left
            ' out.
            sql = "SELECT TypeHeaders.Name, TypeElements.Order, TypeElements.Side, TypeElements.Height, TypeElements.PN, TypeElements.PD, TypeElements.ID AS ElementID FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN TypeElements ON TypeHeaders.ID = TypeElements.TypeID WHERE (((TypeElements.Side)<>2) AND ((TypeElements.PN)<>[@PlaceHold0] And (TypeElements.PN)<>[@placeHold1] And (TypeElements.PN)<>[@placeHold2] And (TypeElements.PN)<>[@placeHold3]) AND ((Catalogs.Code)=[@CatCode]) AND ((TypeHeaders.BaseHeight)<>15 And (TypeHeaders.BaseHeight)<>6)) ORDER BY TypeHeaders.Name, TypeElements.Order, TypeElements.Side"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            ' Added in the same order as the markers in the SQL: the four placeholders first, then
            ' the catalog code; the different capitalisation of the names has no effect.
            da.SelectCommand.Parameters.Add("@placeHold0", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold0").Value = PlaceHold0
            da.SelectCommand.Parameters.Add("@placeHold1", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold1").Value = placeHold1
            da.SelectCommand.Parameters.Add("@placeHold2", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold2").Value = placeHold2
            da.SelectCommand.Parameters.Add("@placeHold3", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold3").Value = placeHold3
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            Using da
                da.Fill(ds, "TypeElements")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

   

    ''' <summary>
    ''' Uses the same part-number and Side exclusions as GetTypeElements but no BaseHeight filter,
    ''' so it can return options for elements that GetTypeElements leaves out.
    ''' </summary>
    Public Function GetTypeElementOptions(ByVal PlaceHold0 As String, ByVal placeHold1 As String, ByVal placeHold2 As String, ByVal placeHold3 As String, ByVal CatCode As String) As DataSet
        Dim sql As String

        Try
            ' ElementID repeats TypeElements.ID under a second name; because ordering is by ID
            ' first, the trailing Order and Side keys matter only among rows with the same ID,
            ' Order and Level.
            sql = "SELECT TypeHeaders.Name, TypeElements.ID, TypeElements.PN, TypeElemFinishes.Order AS OptionOrder, TypeElemFinishes.Code AS [ON], TypeElemFinishes.Description AS OD, TypeElemFinishes.GroupDescr AS OG, TypeElemFinishes.Upcharge AS OL, TypeElements.ID AS ElementID, TypeElements.PD, TypeElemFinishes.Level " &
                "FROM (Catalogs INNER JOIN TypeHeaders ON Catalogs.ID = TypeHeaders.CatalogID) INNER JOIN (TypeElements INNER JOIN TypeElemFinishes ON TypeElements.ID = TypeElemFinishes.Link_ID) ON TypeHeaders.ID = TypeElements.TypeID " &
                "WHERE (((TypeElements.PN)<>[@placeHold0] And (TypeElements.PN)<>[@placeHold1] And (TypeElements.PN)<>[@placeHold2] And (TypeElements.PN)<>[@placeHold3]) AND ((TypeElements.Side)<>2) AND ((Catalogs.Code)=[@CatCode])) " &
                "ORDER BY TypeHeaders.Name, TypeElements.ID, TypeElemFinishes.Order, TypeElemFinishes.Level, TypeElements.Order, TypeElements.Side"
            Dim da As New OleDb.OleDbDataAdapter(sql, conn)
            da.SelectCommand.Parameters.Add("@placeHold0", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold0").Value = PlaceHold0
            da.SelectCommand.Parameters.Add("@placeHold1", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold1").Value = placeHold1
            da.SelectCommand.Parameters.Add("@placeHold2", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold2").Value = placeHold2
            da.SelectCommand.Parameters.Add("@placeHold3", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@placeHold3").Value = placeHold3
            da.SelectCommand.Parameters.Add("@CatCode", OleDb.OleDbType.Char)
            da.SelectCommand.Parameters("@CatCode").Value = CatCode
            ' Rows go to "TypeElementOptions" in the shared DataSet, alongside any "TypeElements"
            ' rows already filled.
            Using da
                da.Fill(ds, "TypeElementOptions")
            End Using
            Return ds
        Finally
            conn.Close()
        End Try
    End Function

End Class
