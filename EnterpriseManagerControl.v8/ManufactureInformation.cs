using System.Collections.Generic;

namespace EnterpriseManagerControl.v8
{
    /// <summary>
    /// A part of a manufacturer's catalog, as asked for and as answered by CatalogReaderControl.
    /// </summary>
    public class ManufactureInformation
    {
        public string Code { get; set; } = "";
        public string Name { get; set; } = "";
        public CatalogInfo CatalogInfo { get; set; } = new CatalogInfo();
        public PartInformation PartInformation { get; set; } = new PartInformation();
        public ErrorInformation ErrorInformation { get; set; } = new ErrorInformation();
    }

    public class CatalogInfo
    {
        public string Code { get; set; } = "";
        public string Name { get; set; } = "";
        public string Version { get; set; } = "";
    }

    public class PartInformation
    {
        public int ID { get; set; }
        public string Name { get; set; } = "";
        public string Description { get; set; } = "";
        public string GenericCode { get; set; } = "";
        public double ListPrice { get; set; }
        public string Weight { get; set; } = "";
        public string Volume { get; set; } = "";
        public string Drawing2D { get; set; } = "";
        public string Drawing3D { get; set; } = "";
        /// <summary>
        /// Asks the reader to refill the description from the catalog.
        /// </summary>
        public bool UpdateDescription { get; set; }
        public List<PartOptions> PartOptions { get; set; } = new List<PartOptions>();
    }

    public class PartOptions
    {
        public int OptionID { get; set; }
        public string OptionGroup { get; set; } = "";
        public string SubOption { get; set; } = "";
        public string Code { get; set; } = "";
        public string Prompt { get; set; } = "";
        public string Description { get; set; } = "";
        public string Price { get; set; } = "";
        public string Layer { get; set; } = "";
        public string Material { get; set; } = "";
    }

    /// <summary>
    /// Code holds "ERROR" when a request failed; Message says why.
    /// </summary>
    public class ErrorInformation
    {
        public string Code { get; set; } = "";
        public string Message { get; set; } = "";
    }

    /// <summary>
    /// An option chosen while optioning a part (kept on the control's OptionsProcessed stack).
    /// </summary>
    public class ProcessedOption
    {
    }
}
