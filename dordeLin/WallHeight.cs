using Autodesk.AutoCAD.DatabaseServices;
using System.Windows.Forms;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;

namespace dordeLin
{
    public class WallHeight
    {
        /// <summary>
        /// Asks for the height of the wall made of the two lines, offering their own heights and
        /// those of the drawing's other walls. Returns -1 when no height is chosen.
        /// </summary>
        public static double WallHeightMethod(ObjectId selectedWallId, ObjectId otherWallId)
        {
            double[] heights = { Methods.getWallHeight(selectedWallId), Methods.getWallHeight(otherWallId) };
            double[] drawingHeights = Methods.getWallHeights();
            if (drawingHeights != null)
            {
                heights = (double[])Common.Methods.ResizeArray(heights, heights.Length + drawingHeights.Length);
                drawingHeights.CopyTo(heights, 2);
            }
            WallHeightForm whf = new WallHeightForm(heights);
            Application.ShowModalDialog(whf);
            return whf.DialogResult == DialogResult.OK && whf.wallHeight > 0 ? whf.wallHeight : -1;
        }
    }
}
