using Autodesk.AutoCAD.DatabaseServices;

namespace dordeLin
{
    /// <summary>
    /// The layers chosen on the layer settings dialog (LayersSetArchForm), one per kind of line.
    /// Each returns null when no layer was chosen or the chosen layer is not in the drawing.
    /// </summary>
    public class layers
    {
        public static LayerTableRecord wallLayer() { return layer(0); }
        public static LayerTableRecord doorLayer() { return layer(1); }
        public static LayerTableRecord doorJambsLayer() { return layer(2); }
        public static LayerTableRecord windowJambsLayer() { return layer(3); }
        public static LayerTableRecord windowLayer() { return layer(4); }
        public static LayerTableRecord windowGlassLayer() { return layer(5); }
        public static LayerTableRecord windowSillLayer() { return layer(6); }

        /// <summary>
        /// Reads the layer name saved for the row at index i of LayersSetArchForm.regSubKeys.
        /// </summary>
        private static LayerTableRecord layer(int i)
        {
            string name = Common.Methods.readLast(LayersSetArchForm.regFolder, $"{LayersSetArchForm.regSubKeys[i]}LinesLayerName");
            return string.IsNullOrEmpty(name) ? null : layerTools.Methods.getLayer(name);
        }
    }
}
