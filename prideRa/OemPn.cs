/*
 * Runs the part-number placement command. It shows oemPnForm modally, and when the dialog leaves
 * both insertPn.fPartNum and insertPn.fCatalogCode set, it resets the insert flags, inserts the
 * part through insertPn.insertPnMethod and then calls SaveSnap. The cursor part-info display stays
 * off for the whole run.
 */
using System;
using Autodesk.AutoCAD.ApplicationServices;
using System.Windows.Forms;
using psCommon;
using System.Runtime;
using Microsoft.Win32;
using Common;
using win = System.Windows;
using Autodesk.AutoCAD.DatabaseServices;
using blockTools;
using selectionSetTools;
using layerTools;
using dictionaryTools;
using Autodesk.AutoCAD.Geometry;
using scaleTools;
using psAcCommon;
using winForm = System.Windows.Forms;
using Autodesk.AutoCAD.EditorInput;
using EnterpriseManagerControl.v8;
using static prideRa.insertPn;
using System.IO.Compression;
using Newtonsoft.Json.Serialization;
using static dordeLin.Schedule;


namespace prideRa
{
    public class OemPn
    {

        public static string version = "Version 0.95";
        public static string softwareName = "oemPn";
        /// <summary>
        /// Registry key under HKCU where the form keeps its part-number history, built once from
        /// the company name and softwareName.
        /// </summary>
        public static string regFolder = "Software\\" + psCommon.Methods.companyName + "\\" + softwareName;
        public static void oemPnMethod()
        {
            psCursorPartInfo.psCursorInfoOff();
            // Cleared first so that values left from an earlier run cannot pass the check below if
            // the dialog is cancelled.
            insertPn.fPartNum = null;
            insertPn.fCatalogCode = null;

            oemPnForm frm = new oemPnForm();
            frm.Text = "Enter Part Number ";
            frm.StartPosition = FormStartPosition.CenterParent;
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, frm, true);

            if (!string.IsNullOrEmpty(insertPn.fPartNum) && !string.IsNullOrEmpty(insertPn.fCatalogCode))
            {

                repeat = true;
                insertPn.skipInserting = false;
                insertPn.skipRotating = false;
                insertPn.hideBlock = false;
                insertPn.insertPnMethod(false);
                insertPn.SaveSnap();
            }
            psCursorPartInfo.psCursorInfoOn();
        }
    }
}
