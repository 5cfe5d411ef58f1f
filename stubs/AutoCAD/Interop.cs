// Stand-in for AutoCAD's .NET API: the COM preferences (Interop), menu customization, boundary representation and DXF codes that the plug-ins name.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;
using Autodesk.AutoCAD.DatabaseServices;

namespace Autodesk.AutoCAD.Interop
{
    [System.Runtime.InteropServices.ProgId("AutoCAD.Application")]
    public class AcadApplication
    {
        public AcadPreferences Preferences { get; } = new AcadPreferences();
        /// <summary>The active drawing, as the panel builders reach it late-bound (ActiveDocument.SendCommand).</summary>
        public AcadDocument ActiveDocument => new AcadDocument();
        /// <summary>
        /// Version is a fixed string in this stub, whereas AutoCAD's Application.Version reports
        /// the version of the program that is actually running.
        /// </summary>
        public string Version => "23.1s";
        public bool Visible { get; set; } = true;
        public string Name => "AutoCAD";
    }
    public class AcadDocument
    {
        /// <summary>Sends the text to the command line: it runs when the current command has ended, as typed (space or line end between items).</summary>
        public void SendCommand(string command) => ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument?.SendStringToExecute(command.Replace('\r', '\n'), true, false, true);
        public string Name => System.IO.Path.GetFileName(ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument?.Name ?? "");
    }
    public class AcadPreferences
    {
        public AcadPreferencesFiles Files { get; } = new AcadPreferencesFiles();
        public AcadPreferencesDisplay Display { get; } = new AcadPreferencesDisplay();
    }
    /// <summary>Support paths live in the ACADPREFIX system variable.</summary>
    public class AcadPreferencesFiles
    {
        public string SupportPath
        {
            get => Convert.ToString(ApplicationServices.Core.Application.GetSystemVariable("ACADPREFIX"));
            // Setting SupportPath here writes straight into the stub's ACADPREFIX value, so a
            // later get returns it; in AutoCAD, ACADPREFIX is a read-only system variable, and
            // support paths are changed only through SupportPath itself.
            set => ApplicationServices.SysVars.Values["ACADPREFIX"] = value;
        }
        public string TempFilePath { get; set; } = System.IO.Path.GetTempPath();
        public string TemplateDwgPath { get; set; } = "";
        public string PrinterConfigPath { get; set; } = "";
    }
    public class AcadPreferencesDisplay
    {
        public uint GraphicsWinModelBackgrndColor { get; set; } = 0;
        public uint GraphicsWinLayoutBackgrndColor { get; set; } = 0xFFFFFF;
        public uint ModelCrosshairColor { get; set; } = 0xFFFFFF;
    }
}


namespace Autodesk.AutoCAD.Customization
{
    /// <summary>A menu customization file, in an XML format of the stand-in's own (not the vendor's package): the menu group's
    /// macros and mouse-button groups. A file of no such content (a new one) starts with the standard mouse buttons.</summary>
    public class CustomizationSection
    {
        public CustomizationSection() { Standard(); }
        public CustomizationSection(string fileName)
        {
            CUIFileName = fileName;
            XElement root;
            try { root = XElement.Load(fileName); } catch (System.Xml.XmlException) { Standard(); return; }
            MenuGroup.Name = (string)root.Attribute("Name") ?? "";
            foreach (var g in root.Elements("MacroGroup"))
            {
                var group = new MacroGroup { Name = (string)g.Attribute("Name") }; MenuGroup.MacroGroups.Add(group);
                foreach (var m in g.Elements("MenuMacro")) new MenuMacro(group, (string)m.Attribute("Name"), (string)m.Attribute("Command"), (string)m.Attribute("Tag"));
            }
            foreach (var b in root.Elements("MouseButton"))
            {
                var button = new MouseButton { Name = (string)b.Attribute("Name") }; MenuGroup.MouseButtons.Add(button);
                foreach (var i in b.Elements("ButtonItem")) button.ButtonItems.Add(new ButtonItem(button, MenuGroup.MacroGroups[(int)i.Attribute("Group")].MenuMacros[(int)i.Attribute("Macro")]));
            }
        }
        /// <summary>A new menu group ACAD: Enter on a right click, the object snap menu with Shift, Ctrl or both.</summary>
        void Standard()
        {
            MenuGroup.Name = "ACAD";
            var group = new MacroGroup { Name = "ACAD" }; MenuGroup.MacroGroups.Add(group);
            var enter = new MenuMacro(group, "Enter", ";", "ID_Enter"); var snap = new MenuMacro(group, "Snap Menu", "$P0=SNAP $p0=*", "ID_SnapMenu");
            foreach (var name in new[] { "Click", "Shift+Click", "Ctrl+Click", "Ctrl+Shift+Click" })
            {
                var button = new MouseButton { Name = name }; MenuGroup.MouseButtons.Add(button);
                button.ButtonItems.Add(new ButtonItem(button, name == "Click" ? enter : snap));
            }
        }
        public string CUIFileName { get; } = "";
        public string CUIFileBaseName => System.IO.Path.GetFileNameWithoutExtension(CUIFileName);
        public MenuGroup MenuGroup { get; } = new MenuGroup();
        /// <summary>
        /// forceSave is ignored, so both overloads always rewrite CUIFileName and return true;
        /// AutoCAD's Save(bool) skips an unchanged file unless forceSave is true.
        /// </summary>
        public bool Save(bool forceSave) => Save();
        public bool Save()
        {
            var groups = MenuGroup.MacroGroups;
            new XElement("MenuGroup", new XAttribute("Name", MenuGroup.Name),
                groups.Select(g => new XElement("MacroGroup", new XAttribute("Name", g.Name ?? ""), g.MenuMacros.Select(m => new XElement("MenuMacro", new XAttribute("Name", m.macro.Name ?? ""), new XAttribute("Command", m.macro.Command ?? ""), new XAttribute("Tag", m.Tag ?? ""))))),
                MenuGroup.MouseButtons.Select(b => new XElement("MouseButton", new XAttribute("Name", b.Name ?? ""), b.ButtonItems.Select(i =>
                {
                    int g = groups.FindIndex(x => x.MenuMacros.Contains(i.MenuMacroReference));
                    return new XElement("ButtonItem", new XAttribute("Group", g), new XAttribute("Macro", groups[g].MenuMacros.IndexOf(i.MenuMacroReference)));
                })))).Save(CUIFileName);
            return true;
        }
    }
    public class MenuGroup
    {
        public List<MouseButton> MouseButtons { get; } = new List<MouseButton>();
        public List<MacroGroup> MacroGroups { get; } = new List<MacroGroup>();
        public string Name { get; set; } = "";
    }
    public class MouseButton { internal string Name; public List<ButtonItem> ButtonItems { get; } = new List<ButtonItem>(); }
    public class MacroGroup { internal string Name; public List<MenuMacro> MenuMacros { get; } = new List<MenuMacro>(); }
    public class MenuMacro
    {
        public MenuMacro(MacroGroup group, string name, string command, string tag) { macro = new Macro { Name = name, Command = command }; Tag = tag; group.MenuMacros.Add(this); }
        public Macro macro { get; }
        internal readonly string Tag;
    }
    public class Macro { public string Name { get; set; } public string Command { get; set; } }
    public class ButtonItem
    {
        readonly MouseButton owner;
        public ButtonItem(MouseButton parent, MenuMacro macro) { owner = parent; MenuMacroReference = macro; }
        public MenuMacro MenuMacroReference { get; }
        public void Replace(ButtonItem other) { int i = owner.ButtonItems.IndexOf(this); if (i >= 0) owner.ButtonItems[i] = other; }
    }
}

namespace Autodesk.AutoCAD.BoundaryRepresentation
{
    public class Brep : IDisposable
    {
        /// <summary>
        /// This Brep only keeps the entity it was given, and Dispose does nothing, unlike AutoCAD's
        /// Brep, which builds the entity's boundary model and frees its native memory on Dispose.
        /// </summary>
        public Brep(Entity entity) { Entity = entity; }
        public Entity Entity { get; }
        public void Dispose() { }
    }
    public class BrepBRepServices { }
}

namespace Autodesk.AutoCAD.DatabaseServices
{
    public enum DxfCode
    {
        Invalid = -9999, XDictionary = -6, PReactors = -5, Operator = -4, XDataStart = -3, FirstEntityId = -2, HeaderId = -2, End = -1, Start = 0,
        Text = 1, XRefPath = 1, AttributeTag = 2, BlockName = 2, ShapeName = 2, SymbolTableName = 2, MlineStyleName = 2, SymbolTableRecordName = 2,
        AttributePrompt = 3, DimStyleName = 3, LinetypeProse = 3, TextFontFile = 3, Description = 3, DimPostString = 3, TextBigFontFile = 4, DimensionAlternativePrefixSuffix = 4,
        CLShapeName = 4, SymbolTableRecordComments = 4, Handle = 5, DimensionBlock = 5, LinetypeName = 6, DimBlk1 = 6, TextStyleName = 7, DimBlk2 = 7, LayerName = 8,
        CLShapeText = 9, XCoordinate = 10, YCoordinate = 20, ZCoordinate = 30, Elevation = 38, Thickness = 39, Real = 40, TxtSize = 40, ViewportHeight = 40, TxtStyleXScale = 41,
        ViewWidth = 41, ViewportAspect = 41, TxtStylePSize = 42, ViewLensLength = 42, ViewFrontClip = 43, ViewBackClip = 44, ShapeXOffset = 44, ShapeYOffset = 45, ViewHeight = 45,
        ShapeScale = 46, PixelScale = 47, LinetypeScale = 48, DashLength = 49, MlineOffset = 49, LinetypeElement = 49, Angle = 50, ViewportSnapAngle = 50, ViewportTwist = 51,
        Visibility = 60, LayerLinetype = 61, Color = 62, HasSubentities = 66, AttributesFollow = 66, ViewportVisibility = 67, ViewportActive = 68, ViewportNumber = 69, Int16 = 70, ViewMode = 71,
        CircleSides = 72, ViewportZoom = 73, ViewportIcon = 74, ViewportSnap = 75, ViewportGrid = 76, ViewportSnapStyle = 77, ViewportSnapPair = 78, RegAppFlags = 71,
        TxtStyleFlags = 71, LinetypeAlign = 72, LinetypePdc = 73, Int32 = 90, VertexIdentifier = 91, Subclass = 100, EmbeddedObjectStart = 101, ControlString = 102,
        DimVarHandle = 105, UcsOrg = 110, UcsOrientationX = 111, UcsOrientationY = 112, XReal = 140, ViewBrightness = 141, ViewContrast = 142, Int64 = 160, XInt16 = 170,
        NormalX = 210, NormalY = 220, NormalZ = 230, XXInt16 = 270, Int8 = 280, RenderMode = 281, Bool = 290, XTextString = 300, BinaryChunk = 310, ArbitraryHandle = 320,
        SoftPointerId = 330, HardPointerId = 340, SoftOwnershipId = 350, HardOwnershipId = 360, LineWeight = 370, PlotStyleNameType = 380, PlotStyleNameId = 390,
        ExtendedInt16 = 400, LayoutName = 410, ColorRgb = 420, ColorName = 430, Alpha = 440, GradientObjType = 450, GradientPatType = 451, GradientTintType = 452,
        GradientColCount = 453, GradientAngle = 460, GradientShift = 461, GradientTintVal = 462, GradientColVal = 463, GradientName = 470, FaceStyleId = 390, EdgeStyleId = 390,
        Comment = 999, ExtendedDataAsciiString = 1000, ExtendedDataRegAppName = 1001, ExtendedDataControlString = 1002, ExtendedDataLayerName = 1003,
        ExtendedDataBinaryChunk = 1004, ExtendedDataHandle = 1005, ExtendedDataXCoordinate = 1010, ExtendedDataWorldXCoordinate = 1011, ExtendedDataWorldXDisp = 1012,
        ExtendedDataWorldXDir = 1013, ExtendedDataYCoordinate = 1020, ExtendedDataWorldYCoordinate = 1021, ExtendedDataWorldYDisp = 1022, ExtendedDataWorldYDir = 1023,
        ExtendedDataZCoordinate = 1030, ExtendedDataWorldZCoordinate = 1031, ExtendedDataWorldZDisp = 1032, ExtendedDataWorldZDir = 1033, ExtendedDataReal = 1040,
        ExtendedDataDist = 1041, ExtendedDataScale = 1042, ExtendedDataInteger16 = 1070, ExtendedDataInteger32 = 1071
    }
}

namespace Autodesk.AutoCAD.DatabaseServices
{
    /// <summary>Named by an alias in 012; holds nothing that is called.</summary>
    public static class DatabaseExtension { }
}
