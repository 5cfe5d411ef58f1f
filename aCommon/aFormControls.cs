/*
 * Drives form buttons that let the user pick a color or linetype through AutoCAD's own dialogs,
 * then shows the choice on the button. colorButton and linetypeButton reopen their dialog until
 * the matching set...Text method reports success or the user cancels, returning the picked value
 * or the one passed in. setButtonColorText turns an ACI or true color into button text and colors,
 * with pure black and pure white following the background.
 */
using System;
using System.Windows.Forms;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.Windows;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.ApplicationServices;

namespace aCommon {
    public class aFormControls {
        public static Color colorButton(System.Windows.Forms.Button btn, Color clr) {
            bool pass = false;
            // setButtonColorText returns true on every path, so one OK or one cancel ends the
            // loop.
            do {
                Autodesk.AutoCAD.Windows.ColorDialog cd = new Autodesk.AutoCAD.Windows.ColorDialog();
                cd.IncludeByBlockByLayer = false;
                // The dialog opens on the current color; on cancel clr keeps that value and is
                // returned unchanged.
                cd.Color = clr;
                DialogResult cr = cd.ShowDialog();
                if (cr == DialogResult.OK) {
                    pass = setButtonColorText(btn, cd.Color);
                    clr = cd.Color;
                } else {
                    pass = true;
                }
            } while (pass != true);
            return clr;
        }

        public static bool setButtonColorText(System.Windows.Forms.Button btn, Color clr) {
            string colorCode = "Color: ";
            if (clr.IsByAci == false) {
                if (clr.IsByLayer == true) {
                    badLayerColorMessage("By Layer");
                } else if (clr.IsByBlock == true) {
                    badLayerColorMessage("By Block");
                } else {
                    // For a true color the text is set twice; the R---G---B form set next, such as
                    // 255---128---0, is what remains.
                    btn.Text = String.Format("{0}{1}", colorCode, clr.ToString());
                    btn.BackColor = System.Drawing.Color.FromArgb(clr.Red, clr.Green, clr.Blue);
                    btn.Text = String.Format("{0}---{1}---{2}", clr.Red.ToString(), clr.Green.ToString(), clr.Blue.ToString());
                }
            } else {
                // LookUpRgb packs the index's RGB into one int: red in bits 16 to 23, green in 8
                // to 15, blue in 0 to 7, so 0xFF8000 gives red 255, green 128, blue 0.
                int full = EntityColor.LookUpRgb(Convert.ToByte(clr.ColorIndex));
                long blue = full & 0x0ff;
                long green = (full & 0x0ff00) >> 8;
                int red = Convert.ToInt32(full >> 16);
                int g2 = Convert.ToInt32(green);
                int b2 = Convert.ToInt32(blue);
                // Negative channels are clamped to 0 because Color.FromArgb throws on values
                // outside 0..255.
                if (red < 0) {
                    red = 0;
                }
                if (g2 < 0) {
                    g2 = 0;
                }
                if (b2 < 0) {
                    b2 = 0;
                }
                btn.Text = String.Format("{0}{1}", colorCode, clr.ToString());
                btn.BackColor = System.Drawing.Color.FromArgb(red, g2, b2);
            }

            // Pure black or pure white is shown by background: in model space a black background
            // selects setButtonBlack, which paints the button white with black text labelled
            // White; otherwise setButtonWhite paints it black.
            if ((clr.ColorValue.R == 0 && clr.ColorValue.G == 0 && clr.ColorValue.B == 0) || (clr.ColorValue.R == 255 && clr.ColorValue.G == 255 && clr.ColorValue.B == 255)) {
                if (SysVarsGet.isModelSpace() == true) {
                    if (Options.isBackgroundColorModelSpaceBlack() == true) {
                        setButtonBlack(btn, colorCode);
                    } else {
                        setButtonWhite(btn, colorCode);
                    }
                } else {
                    // Outside model space the choice depends on whether the model space background
                    // is white.
                    if (Options.isBackgroundColorModelSpaceWhite() == true) {
                        setButtonBlack(btn, colorCode);
                    } else {
                        setButtonWhite(btn, colorCode);
                    }
                }
            } else {
                // Other colors keep their back color; the text turns white only when all three
                // channels exceed 190.
                if (clr.ColorValue.R > 190 && clr.ColorValue.G > 190 && clr.ColorValue.B > 190)
                    btn.ForeColor = System.Drawing.Color.White;
                else
                    btn.ForeColor = System.Drawing.Color.Black;
            }
            return true;
        }
        private static void setButtonBlack(System.Windows.Forms.Button btn, string colorCode) {
            btn.Text = String.Format("{0}{1}", colorCode, "White");
            btn.BackColor = System.Drawing.Color.White;
            btn.ForeColor = System.Drawing.Color.Black;
        }
        private static void setButtonWhite(System.Windows.Forms.Button btn, string colorCode) {
            btn.Text = String.Format("{0}{1}", colorCode, "Black");
            btn.BackColor = System.Drawing.Color.Black;
            btn.ForeColor = System.Drawing.Color.White;
        }
        private static void badLayerColorMessage(string type) {
            MessageBox.Show(String.Format("Unfortunately {0} is not an appropriate selection.\n\nPlease select a color other than By Layer or By Block.", type));
        }
        public static LinetypeTableRecord linetypeButton(System.Windows.Forms.Button btn, LinetypeTableRecord ltr) {
            bool pass = false;
            do {
                // The dialog is not preset with the current linetype; on cancel the passed-in
                // record is returned.
                LinetypeDialog ltrd = new LinetypeDialog();
                ltrd.IncludeByBlockByLayer = false;
                DialogResult ltrr = ltrd.ShowDialog();
                if (ltrr == DialogResult.OK) {
                    // The dialog yields an ObjectId, resolved to its LinetypeTableRecord by
                    // Linetypes.getLinetype.
                    ltr = Linetypes.getLinetype(ltrd.Linetype);
                    pass = setButtonLinetypeText(btn, ltr);
                } else {
                    pass = true;
                }
            } while (pass != true);
            return ltr;
        }
        public static bool setButtonLinetypeText(System.Windows.Forms.Button btn, LinetypeTableRecord ltr) {
            string linetypeCode = "Linetype: ";
            btn.Text = String.Format("{0}{1}", linetypeCode, ltr.Name);
            return true;
        }
    }
}
