/*
 * Handles a catalog item dropped onto the drawing window. OnDrop acts only when the shared reader
 * control's dragged item is a ManufactureInformation. It builds a reduced copy of that item and
 * has the reader control price it. It then reloads the part data into the palette's static fields
 * and rebuilds the cross-reference row. Insertion starts only when the priced result names both a
 * 2D and a 3D drawing.
 */
using System;
using System.Windows.Forms;

using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.Windows;
using Acad = Autodesk.AutoCAD.ApplicationServices.Application;

using EnterpriseManagerControl.v8;
using Common;

using psCommon;
using psAcCommon;

using static prideRa.CatalogPaletteControl;

namespace prideRa
{
    public partial class CatalogPaletteControl : UserControl
    {
        public class DragDropTarget : DropTarget
        {
            public override void OnDrop(DragEventArgs e)
            {
                // The check compares exact types, so an object of a type derived from
                // ManufactureInformation does not pass.
                if (CatalogPaletteControl.catalogReaderControl1.DraggedItem != null && (CatalogPaletteControl.catalogReaderControl1.DraggedItem).GetType() == typeof(ManufactureInformation))
                {
                    ManufactureInformation mgfInformation = (ManufactureInformation)CatalogPaletteControl.catalogReaderControl1.DraggedItem;

                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += DragDropControl.MfcInformationDataChanged;
                    CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += PartPlaceForm.MfcInformationDataChanged1;

                    // Only the part code, the catalog code and the part name are carried over; the
                    // catalog name, the version and the description are blank, and the ID is zero.
                    ManufactureInformation tempInfo = new ManufactureInformation();

                    tempInfo.Code = mgfInformation.Code;
                    tempInfo.CatalogInfo.Code = mgfInformation.CatalogInfo.Code;
                    tempInfo.CatalogInfo.Name = "";
                    tempInfo.CatalogInfo.Version = "";
                    tempInfo.PartInformation.ID = 0;
                    tempInfo.PartInformation.Name = mgfInformation.PartInformation.Name;
                    tempInfo.PartInformation.Description = "";

                    ManufactureInformation info = CatalogPaletteControl.catalogReaderControl1.PriceLine(tempInfo, true, false);

                    // The XML is read before the cross-reference row is built, because
                    // XMLFileToCrossRef copies the static fields that ReadXMLFile fills.
                    ReadXMLFile();

                    blockData = CatalogPaletteControl.XMLFileToCrossRef(blockData);

                    if (info != null)
                    {
                        // A result with only a 2D drawing or only a 3D drawing starts nothing.
                        if (!string.IsNullOrEmpty(info.PartInformation.Drawing2D) && !string.IsNullOrEmpty(info.PartInformation.Drawing3D))
                        {
                            string blockName = psAcCommon.psSymbolMethods.make2d3dBlockName(tempInfo.Code, info.CatalogInfo.Code, info.PartInformation.Drawing2D, info.PartInformation.Drawing3D);

                            // The block name serves only as a check here; Commands.InsertBlock
                            // takes no arguments.
                            if (!string.IsNullOrEmpty(blockName))
                            {
                                // Kick off PN Insertion.
                                Commands.InsertBlock();
                            }
                        }
                    }
                }
            }
        }
    }
}
