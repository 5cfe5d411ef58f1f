namespace Autodesk.iLogic.Runtime
{
    using System;
    using System.Globalization;
    using System.Collections.Generic;
    using Inventor;
    using Autodesk.iLogic.Interfaces;
    using Resources;

    public class CadDrawingSheet : Autodesk.iLogic.Interfaces.ICadDrawingSheet
    {
        private Sheet m_sheet;
        private CadDrawing m_cadDrawing;
        private DrawingDocument m_doc;
        private InventorServerObject m_app;

        // Sizes of sheet defined in Inventor
        private static Dictionary<DrawingSheetSizeEnum, string> SizeNameTable = new Dictionary<DrawingSheetSizeEnum, string>()
        {
            { DrawingSheetSizeEnum.kCustomDrawingSheetSize, "Custom" },
            { DrawingSheetSizeEnum.kDefaultDrawingSheetSize, "Custom" },
            { DrawingSheetSizeEnum.kADrawingSheetSize, "A" },
            { DrawingSheetSizeEnum.kBDrawingSheetSize, "B" },
            { DrawingSheetSizeEnum.kCDrawingSheetSize, "C" },
            { DrawingSheetSizeEnum.kDDrawingSheetSize, "D" },
            { DrawingSheetSizeEnum.kEDrawingSheetSize, "E" },
            { DrawingSheetSizeEnum.kFDrawingSheetSize, "F" },
            { DrawingSheetSizeEnum.kA0DrawingSheetSize, "A0" },
            { DrawingSheetSizeEnum.kA1DrawingSheetSize, "A1" },
            { DrawingSheetSizeEnum.kA2DrawingSheetSize, "A2" },
            { DrawingSheetSizeEnum.kA3DrawingSheetSize, "A3" },
            { DrawingSheetSizeEnum.kA4DrawingSheetSize, "A4" },
            { DrawingSheetSizeEnum.k12x18InDrawingSheetSize, "12 x 18 (inches)" },
            { DrawingSheetSizeEnum.k18x24InDrawingSheetSize, "18 x 24 (inches)" },
            { DrawingSheetSizeEnum.k24x36InDrawingSheetSize, "24 x 36 (inches)" },
            { DrawingSheetSizeEnum.k30x42InDrawingSheetSize, "30 x 42 (inches)" },
            { DrawingSheetSizeEnum.k36x48InDrawingSheetSize, "36 x 48 (inches)" },
            { DrawingSheetSizeEnum.k9x12InDrawingSheetSize, "9 x 12 (inches), Portrait" }
        };

        /// <summary>
        /// When app is not an InventorServerObject the server is null, and border moves and title
        /// block operations get null.
        /// </summary>
        public CadDrawingSheet(CadDrawing cadDrawing, Sheet sheet, Application app) : this(cadDrawing, sheet, app as InventorServerObject){}
        public CadDrawingSheet(CadDrawing cadDrawing, Sheet sheet, InventorServerObject server)
        {
            m_cadDrawing = cadDrawing;
            m_sheet = sheet;
            // Reads through CadDrawing.Document, which throws when that drawing failed to
            // initialize.
            this.m_doc = m_cadDrawing.Document;
            this.m_app = server;
        }

        /// <summary>
        /// Changes the size of a sheet.  Control the physical dimensions and therefore the paper size upon printing.
        /// </summary>
        /// <param name="customHeight">Physical Sheet Height (as if printed).</param>
        /// <param name="customWidth">Physical Sheet Width (as if printed).</param>
        /// <param name="MoveBorderItems">Boolean.  When true, move all border items so they gel with the edges.
        /// When false, item such as table data which touch the border will not be repositioned when the border is changed
        /// on anything other than a Standard-size Sheet.</param>
        public void ChangeSize(double customHeight, double customWidth, bool MoveBorderItems)
        {
            // Activation comes first so size changes apply while this sheet's kind matches the
            // active one.
            ActivateSheetIfRequired();
            UnitsOfMeasure measure = m_doc.UnitsOfMeasure;
            // The caller gives lengths in document units; the sheet stores database units, so both
            // are converted before any comparison.
            customHeight = measure.ConvertUnits(customHeight, measure.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
            customWidth = measure.ConvertUnits(customWidth, measure.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
            double epsilon = 0.00001;
            // Tolerates floating-point rounding from the unit conversion; a request within 0.00001
            // of the current size changes nothing.
            bool sameHeight = Math.Abs(customHeight - m_sheet.Height) <= epsilon;
            bool sameWidth = Math.Abs(customWidth - m_sheet.Width) <= epsilon;
            if (sameHeight && sameWidth)
            {
                return;
            }
            // Items near the edges are recorded before resizing, since afterwards the old edges
            // are gone.
            SideBoxes sideBoxes = new SideBoxes(m_sheet, SheetEdgeEpsilon());
            if (m_sheet.Size != DrawingSheetSizeEnum.kCustomDrawingSheetSize)
            {
                // Width and height can only be set on a custom-size sheet.
                m_sheet.Size = DrawingSheetSizeEnum.kCustomDrawingSheetSize;
            }
            // Orientation is set to match the requested shape before the dimensions are written.
            if (customHeight < customWidth && m_sheet.Orientation != PageOrientationTypeEnum.kLandscapePageOrientation)
            {
                m_sheet.Orientation = PageOrientationTypeEnum.kLandscapePageOrientation;
            }
            else if (customHeight > customWidth && m_sheet.Orientation != PageOrientationTypeEnum.kPortraitPageOrientation)
            {
                m_sheet.Orientation = PageOrientationTypeEnum.kPortraitPageOrientation;
            }
            else if (customWidth == customHeight)
            {
                m_sheet.Orientation = PageOrientationTypeEnum.kDefaultPageOrientation;
            }
            // Which dimension is written first depends on orientation and on whether the sheet
            // grows, so each write stays consistent with the current orientation.
            if (m_sheet.Orientation == PageOrientationTypeEnum.kLandscapePageOrientation && customWidth > m_sheet.Width ||
                m_sheet.Orientation == PageOrientationTypeEnum.kPortraitPageOrientation && customWidth < m_sheet.Width)
            {
                m_sheet.Width = customWidth;
                m_sheet.Height = customHeight;
            }
            else
            {
                m_sheet.Height = customHeight;
                m_sheet.Width = customWidth;
            }
            // Values are written again when a dimension did not stick, as can happen after the
            // other one changes.
            if (Math.Abs(customHeight - m_sheet.Height) > epsilon)
            {
                m_sheet.Height = customHeight;
            }
            if (Math.Abs(customWidth - m_sheet.Width) > epsilon)
            {
                m_sheet.Width = customWidth;
            }
            if (MoveBorderItems)
            {
                sideBoxes.MoveToNewEdge(this.m_app);
            }
        }

        /// <summary>
        /// Changes the size of a sheet.  The name of the standard size is entered such as shown in the
        /// Drawing View right-click menu, options, size:.  Custom sizes are also available in this menu.
        /// </summary>
        /// <param name="size">The name of the standard size (not case sensitive) or the phrase 'Custom' for
        /// a custom size.</param>
        /// <param name="MoveBorderItems">Boolean.  When true, move all border items so they gel with the edges.
        /// When false, item such as table data which touch the border will not be repositioned when the border is changed
        /// on anything other than a Standard-size Sheet.</param>
        public void ChangeSize(string size, bool MoveBorderItems)
        {
            ActivateSheetIfRequired();
            // Exact names are tried first within each entry; a prefix of three or more characters
            // also matches, so "12 x" selects the first 12 x 18 entry in table order.
            foreach(KeyValuePair<DrawingSheetSizeEnum, string> pair in SizeNameTable)
            {
                if (string.Equals(pair.Value, size, StringComparison.OrdinalIgnoreCase))
                {
                    ChangeSize(pair.Key, MoveBorderItems);
                    return;
                }
                // Prefixes of one or two characters are refused because they would match many
                // names, such as "A" for every A-series size.
                if (!string.IsNullOrEmpty(size) && size.Length > 2 && pair.Value.StartsWith(size, StringComparison.OrdinalIgnoreCase))
                {
                    ChangeSize(pair.Key, MoveBorderItems);
                    return;
                }
            }
            throw new ArgumentException(string.Format(
                CultureInfo.CurrentCulture, ExceptionMsgs.SheetSizeNotValid,
                "Sheet.ChangeSize", size));
        }

        public string Name
        { get { return m_sheet.Name; } }

        public double Height
        {
            get
            {
                UnitsOfMeasure measure = m_doc.UnitsOfMeasure;
                return measure.ConvertUnits(m_sheet.Height, UnitsTypeEnum.kDatabaseLengthUnits, measure.LengthUnits);
            }
        }

        public double Width
        {
            get
            {
                UnitsOfMeasure measure = m_doc.UnitsOfMeasure;
                return measure.ConvertUnits(m_sheet.Width, UnitsTypeEnum.kDatabaseLengthUnits, measure.LengthUnits);
            }
        }

        public Sheet Sheet
        { get { return m_sheet; } }

        public string Size
        {
            get
            {
                // Enum values missing from the table report as "Custom".
                string result = string.Empty;
                if (!SizeNameTable.TryGetValue(m_sheet.Size, out result))
                {
                    result = "Custom";
                }
                return result;
            }
        }

        public ICadDrawingView get_View(string viewName)
        {
            foreach (DrawingView view in m_sheet.DrawingViews)
            {
                // View names match case-sensitively, unlike sheet sizes and component names.
                if (string.Equals(view.Name, viewName, StringComparison.Ordinal))
                {
                    return LookUpView(view);
                }
            }
            throw new ArgumentException(string.Format(
                CultureInfo.CurrentCulture, ExceptionMsgs.DrawingViewNotFound,
                "Sheet.View", viewName));
        }

        /// <summary>
        /// The name of the title block.
        /// </summary>
        public string TitleBlock
        {
            get
            {
                return this.SheetTitleBlockAndBorder.GetTitleBlockName();
            }
            set
            {
                this.SheetTitleBlockAndBorder.SetTitleBlock(value);
            }
        }

        /// <summary>
        /// The name of the border.
        /// </summary>
        public string Border
        {
            get
            {
                return this.SheetTitleBlockAndBorder.GetBorderName();
            }
            set
            {
                this.SheetTitleBlockAndBorder.SetBorder(value);
            }
        }

        /// <summary>
        /// Sets a title block on the drawing sheet.
        /// </summary>
        /// <param name="titleBlockName">
        /// The name of the title block to set.
        /// This can contain spaces.
        /// </param>
        /// <param name="promptedEntries">
        /// An array of strings that contains the strings to substitute for the
        /// title block prompts. There must be exactly 1 more string than the
        /// number of prompts in the target definition.
        /// </param>
        public void SetTitleBlock(string titleBlockName, params string[] promptedEntries)
        {
            this.SheetTitleBlockAndBorder.SetTitleBlock(titleBlockName, promptedEntries);
        }

        /// <summary>
        /// Sets a border on the drawing sheet.
        /// </summary>
        /// <param name="borderName">The name of the border to set.
        /// This can contain spaces.
        /// </param>
        /// <param name="promptedEntries">
        /// An array of strings that contains the strings to substitute for the
        /// border prompts. There must be exactly 1 more string than the
        /// number of prompts in the target definition.
        /// </param>
        public void SetBorder(string borderName, params string[] promptedEntries)
        {
            this.SheetTitleBlockAndBorder.SetBorder(borderName, promptedEntries);
        }

        private void ChangeSize(DrawingSheetSizeEnum size, bool MoveBorderItems)
        {
            // Setting the same standard size again is skipped so border items are not moved for no
            // change.
            if (m_sheet.Size == size)
            {
                return;
            }
            // Edge items are captured before the size changes, as in the custom overload.
            SideBoxes sideBoxes = new SideBoxes(m_sheet, SheetEdgeEpsilon());
            m_sheet.Size = size;
            if (MoveBorderItems)
            {
                sideBoxes.MoveToNewEdge(this.m_app);
            }
        }

        internal DrawingDocument Document
        {
            get { return this.m_doc; }
        }

        internal InventorServerObject InventorServerObject
        {
            get { return this.m_app; }
        }

        private CadDrawingView LookUpView(DrawingView view)
        {
            CadDrawingView o;
            if (m_cadViews.TryGetValue(view, out o))
            {
                return o;
            }
            o = new CadDrawingView(view, this);
            m_cadViews[view] = o;
            return o;
        }

        private Dictionary<DrawingView, CadDrawingView> m_cadViews = new Dictionary<DrawingView, CadDrawingView>();

        /// <summary>
        /// Tolerance for treating items as touching an edge: a 0.01 share of the longer side, so
        /// 0.42 for a 42 by 30 sheet.
        /// </summary>
        private double SheetEdgeEpsilon()
        {
            double height = m_sheet.Height;
            double width = m_sheet.Width;
            // 1% of the sheet height or width, whichever is greater, is used as our epsilon
            return 0.01 * (height > width ? height : width);
        }

        /// <summary>
        /// A new helper is built on each access so it always uses the current resource file and
        /// KeepExtraResources settings.
        /// </summary>
        private TitleBlockAndBorder SheetTitleBlockAndBorder
        {
            get
            {
                return new TitleBlockAndBorder(
                    this.m_sheet, this.m_doc, this.m_app,
                    this.m_cadDrawing.ResourceFileName,
                    this.m_cadDrawing.KeepExtraResources);
            }
        }

        /// <summary>
        /// Activates this sheet when it is not the active sheet and differs from it in being a model space sheet.
        /// Returns true if the sheet was activated.
        /// </summary>
        internal bool ActivateSheetIfRequired()
        {
            Sheet activeSheet = m_doc.ActiveSheet;
            if (this.m_sheet == activeSheet)
            {
                // Since it is already active just return false for "no sheet changed".
                return false;
            }
            else if (this.m_sheet.IsModelSpaceSheet == activeSheet.IsModelSpaceSheet)
            {
                // No sheet changed, because both active and our sheet are model/or non-model sheets.
                return false;
            }
            this.m_sheet.Activate();
            return true;
        }
    }
}
