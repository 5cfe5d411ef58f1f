namespace LanleVel.Specification.DataDefinitions
{
    /// <summary>
    /// One part in the specification: a row of ITEM_DATA.
    /// </summary>
    public class ItemData
    {
        public string EnterpriseCode { get; set; }
        public string CatalogCode { get; set; }
        public double Quantity { get; set; }
        public string PartNumber { get; set; }
        public string PartDescription { get; set; }
        public string Tag1 { get; set; }
        public string Tag2 { get; set; }
        public string Tag3 { get; set; }
        public string Tag4 { get; set; }
        public string Tag5 { get; set; }
        public double ListPrice { get; set; }
        public double ListPriceExtended { get; set; }
        public string BlockId { get; set; }
    }

    /// <summary>
    /// One option of a part: a row of PART_OPTIONS.
    /// </summary>
    public class OptionData
    {
        public int PartID { get; set; }
        public string Code { get; set; }
        public string Prompt { get; set; }
        public string Description { get; set; }
        public double Price { get; set; }
    }

    /// <summary>
    /// A note on a part: a row of ATTRIBUTE_DATA.
    /// </summary>
    public class AttributeData
    {
        public int PartId { get; set; }
    }

    /// <summary>
    /// Links a drawing's block reference to its part: a row of CAD_BLOCK_DATA.
    /// </summary>
    public class CADBlockInformation
    {
        public int PartID { get; set; }
        public string BlockID { get; set; }
        public string DrawingName { get; set; }
    }
}
