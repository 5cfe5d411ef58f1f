using System.Drawing;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace psAcCommon
{
    /// <summary>
    /// A project symbol: a block reference that carries the ps attributes (part number,
    /// enterprise and catalog codes, options, tags, install texts, quantity), as read from the
    /// drawing.
    /// </summary>
    public class psSymbol
    {
        public ObjectId id = ObjectId.Null;
        public string blockName;
        string symbol2dName;
        /// <summary>
        /// The 2D symbol, looked up when first read: the catalog's 2D drawing of the part (the block a 2D placement
        /// uses); for a part no catalog holds, the block name less a final "-3".
        /// </summary>
        public string symbol2d
        {
            get { return symbol2dName ?? (symbol2dName = blockName == null ? null : getPsSymbolMethods.symbol2dOf(this)); }
            set { symbol2dName = value; }
        }
        public string partNumber;
        public string partDescription;
        public string description;
        public string enterpriseCode;
        public bool enterpriseCodeSet;
        public string enterpriseName;
        public string catalogCode;
        public string catalogName;
        public string options;
        public string quantity;
        public string listPrice;
        public string tag1;
        public string tag2;
        public string tag3;
        public string tag4;
        public string tag5;
        public string iText1;
        public string iText2;
        public string iText3;
        public string iText4;
        public string iText5;
        public string iText6;
        public Point3d position;
        public double rotation;
        public Scale3d scale = new Scale3d(1);
        public Bitmap previewIcon;
    }

    /// <summary>
    /// The project symbols found for one part number.
    /// </summary>
    public class psSymbolHITCollection : System.Collections.Generic.List<psSymbol>
    {
    }
}
