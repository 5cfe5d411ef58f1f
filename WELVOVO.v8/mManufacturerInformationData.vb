' Reads a manufacturer XML file into one SIFDataStructure. The child elements of a Part element
' fill the part fields, and each Option element adds one entry to optionData. A missing file gives
' Nothing, and a file without Part elements returns before any option is read.
Imports System.Xml
Module mManufacturerInformationData
    Dim cmm As New SelreBex.v8.cComm

    Public Function CollectManufacturerInfo(ByVal fileName As String) As SelreBex.v8.cSifDataStructure.SIFDataStructure
        If System.IO.File.Exists(fileName) = False Then
            Return Nothing
        End If

        Dim strDataInformation As New SelreBex.v8.cSifDataStructure.SIFDataStructure
        strDataInformation.optionData = New List(Of SelreBex.v8.cSifDataStructure.OptionDataInformation)

        Dim document As New Xml.XmlDocument
        Dim FrameNodes As XmlNodeList
        Dim i As Integer = 0

        Using fs As New System.IO.FileStream(fileName, IO.FileMode.Open, System.IO.FileAccess.Read)
            document.Load(fs)
        End Using
        FrameNodes = document.GetElementsByTagName("Part")
        If FrameNodes.Count <= 0 Then
            Exit Function
        End If

        ' Each Part overwrites the same fields, so with several Part elements the last one wins.
        ' Every child element read here must be present.
        For Each PanelNode As XmlElement In FrameNodes

            strDataInformation.PN = PanelNode.Item("Name").InnerText
            strDataInformation.PD = PanelNode.Item("Description").InnerText
            strDataInformation.WT = PanelNode.Item("Weight").InnerText
            strDataInformation.PL = PanelNode.Item("ListPrice").InnerText
            strDataInformation.PZ = PanelNode.Item("PriceZone").InnerText
            strDataInformation.IM = PanelNode.Item("ImageFile").InnerText
            strDataInformation.CG = PanelNode.Item("GenericCode").InnerText
            strDataInformation.VO = PanelNode.Item("Volume").InnerText
            strDataInformation.OptioningComplete = CInt(PanelNode.Item("OptioningComplete").InnerText)
            strDataInformation.OptionCount = CInt(PanelNode.Item("OptionCount").InnerText)
        Next

        Dim OptionNodes As XmlNodeList
        ' GetElementsByTagName searches the whole document, so Option elements at any depth are
        ' collected in document order.
        OptionNodes = document.GetElementsByTagName("Option")
        If OptionNodes.Count <= 0 Then
            CollectManufacturerInfo = strDataInformation
            Exit Function
        End If

        For i = 0 To OptionNodes.Count - 1
            Dim frmEachOption As XmlNodeList = OptionNodes(i).ChildNodes
            ' An Option without children ends the loop and returns what was gathered so far. Later
            ' Option elements are not read.
            If frmEachOption.Count <= 0 Then
                CollectManufacturerInfo = strDataInformation
                Exit Function
            End If

            Dim strAOption As New SelreBex.v8.cSifDataStructure.OptionDataInformation

            For Each OptionData As XmlElement In frmEachOption
                ' Children with other names are ignored, and a missing child leaves that field at
                ' its default.
                Select Case OptionData.Name
                    Case "Code"
                        strAOption.Code = OptionData.InnerText
                    Case "Description"
                        strAOption.Description = OptionData.InnerText
                    Case "Prompt"
                        strAOption.Prompt = OptionData.InnerText
                    Case "Price"
                        strAOption.Price = OptionData.InnerText
                End Select
            Next
            strDataInformation.optionData.Add(strAOption)

        Next
        CollectManufacturerInfo = strDataInformation

    End Function 'CollectManufacturerInfo
End Module
