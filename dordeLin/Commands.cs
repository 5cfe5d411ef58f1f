/*
 * Registers the plug-in's typed commands with AutoCAD and passes each one straight to a static
 * routine in another class, so no drawing logic lives here. The assembly-level CommandClass
 * attribute tells AutoCAD to look only in this type for CommandMethod attributes when the assembly
 * loads. The string fields are public and static, so other code can read them through the type
 * name without an instance.
 */
using Autodesk.AutoCAD.Runtime;

[assembly: CommandClass(typeof(dordeLin.Commands))]
namespace dordeLin
{
    /// <summary>
    /// The commands of the plug-in and the names under which its settings and extended data are kept.
    /// </summary>
    public class Commands
    {
        /// <summary>
        /// Settings names for the three drawing tools and the layer tool, one per tool.
        /// </summary>
        public static string psDrawWallsSoftwareName = "psDrawWalls";
        public static string psDrawDoorsSoftwareName = "psDrawDoors";
        public static string psDrawWindowsSoftwareName = "psDrawWindows";
        public static string psSetLayersSoftwareName = "psSetLayers";
        /// <summary>
        /// Titles for the wall, door and layer tools, kept next to their settings names.
        /// </summary>
        public static string psDrawWallsTitle = "Draw Walls";
        public static string psDrawDoorsTitle = "Draw Doors";
        public static string psSetLayersTitle = "Set Architectural Layers";

        #region walls, doors and windows
        /// <summary>
        /// Command methods that are not static are allowed because AutoCAD creates the Commands
        /// instance itself, one per document, the first time one of them runs there.
        /// </summary>
        [CommandMethod("psDrawWall")]
        public void psDrawWall() { Wall2.WallMethod(); }

        /// <summary>
        /// Doors and windows share one routine, and the string argument is the only thing that
        /// tells the two commands apart, so it must stay in step with what OpeningMethod checks.
        /// </summary>
        [CommandMethod("psDrawDoor")]
        public void psDrawDoor() { OpeningDraw.OpeningMethod("door"); }

        [CommandMethod("psDrawWindow")]
        public void psDrawWindow() { OpeningDraw.OpeningMethod("window"); }
        #endregion

        #region wall trims
        /// <summary>
        /// Each trim command forwards to the WallTrim method with the same name, so the typed
        /// command and its routine are easy to match.
        /// </summary>
        [CommandMethod("wallTrimOpenT")]
        public void wallTrimOpenT() { WallTrim.wallTrimOpenT(); }

        [CommandMethod("wallTrimCloseT")]
        public void wallTrimCloseT() { WallTrim.wallTrimCloseT(); }

        [CommandMethod("wallTrimL")]
        public void wallTrimL() { WallTrim.wallTrimL(); }

        [CommandMethod("wallTrimCloseL")]
        public void wallTrimCloseL() { WallTrim.wallTrimCloseL(); }

        [CommandMethod("wallTrimX")]
        public void wallTrimX() { WallTrim.wallTrimX(); }

        [CommandMethod("wallTrimY")]
        public void wallTrimY() { WallTrim.wallTrimY(); }
        #endregion

        #region queries
        /// <summary>
        /// Methods here resolves to the class in the dordeLin namespace, not the dictionaryTools
        /// class of the same name, which has none of these members.
        /// </summary>
        [CommandMethod("isDoor")]
        public void isDoor() { Methods.isDoor(); }

        [CommandMethod("isDoorLL")]
        public void isDoorLL() { Methods.isDoorLL(); }

        [CommandMethod("isDoorLR")]
        public void isDoorLR() { Methods.isDoorLR(); }

        [CommandMethod("isDoorUL")]
        public void isDoorUL() { Methods.isDoorUL(); }

        [CommandMethod("isDoorUR")]
        public void isDoorUR() { Methods.isDoorUR(); }

        [CommandMethod("isWall")]
        public void isWall() { Methods.isWall(); }

        [CommandMethod("isWallEndCap")]
        public void isWallEndCap() { Methods.isWallEndCap(); }

        [CommandMethod("isWallOpeningJamb")]
        public void isWallOpeningJamb() { Methods.isWallOpeningJamb(); }

        [CommandMethod("isWallWindowJamb")]
        public void isWallWindowJamb() { Methods.isWallWindowJamb(); }

        [CommandMethod("isWallSegment")]
        public void isWallSegment() { Methods.isWallSegment(); }

        [CommandMethod("isWindow")]
        public void isWindow() { Methods.isWindow(); }

        [CommandMethod("isWindowGlass")]
        public void isWindowGlass() { Methods.isWindowGlass(); }

        [CommandMethod("isWindowJamb")]
        public void isWindowJamb() { Methods.isWindowJamb(); }

        [CommandMethod("isWindowLine")]
        public void isWindowLine() { Methods.isWindowLine(); }

        [CommandMethod("isWindowSill")]
        public void isWindowSill() { Methods.isWindowSill(); }

        [CommandMethod("getWallHeight")]
        public void getWallHeight() { Methods.getWallHeight(); }

        [CommandMethod("getWallWidth")]
        public void getWallWidth() { Methods.getWallWidth(); }

        [CommandMethod("listWallHeights")]
        public void listWallHeights() { Methods.listWallHeights(); }

        [CommandMethod("matchWallLines")]
        public void matchWallLines() { Methods.matchWallLines(); }
        #endregion

        #region layers
        /// <summary>
        /// ShowModalDialog blocks until the layer form closes, so the command does not end while
        /// the form is still open.
        /// </summary>
        [CommandMethod("psSetLayers")]
        public void psSetLayers() { Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(new LayersSetArchForm()); }

        [CommandMethod("clearRegistryPsSetLayers")]
        public void clearRegistryPsSetLayers() { Methods.clearRegistryPsSetLayers(); }
        #endregion
    }
}
