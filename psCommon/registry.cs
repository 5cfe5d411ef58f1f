/*
 * Reads and writes user options as strings under Software\<company name>\ through
 * Common.Methods.readLast and saveLast. These are a debug-message flag kept as "1" or "0", a
 * placement mode of 2D, 3D or 2D3D, and a display-options-form flag kept as "true" or "false". The
 * getters fall back to a default or to null when the stored text is missing or is not one of the
 * accepted values.
 */
using Autodesk.AutoCAD.Runtime;
using Common;
using System;

namespace psCommon
{
  public class registry
  {
    private static string regPmShwErrMsgs = "pmShowErrorMessages";
    private static string regPsPlcmntOpts = "psPlacementOptions";
    private static string regPsPlcmntLyrS = "psPlacementLayerState";
    private static string d2 = "2D", d3 = "3D", d2d3 = "2D3D";



    //debug messages

    /// <returns>true if value is on, false otherwise</returns>
    public static bool pmDebugMessagesValueGet()
    {
      // Only the exact text "1" counts as on; a missing value or any other text yields false.
      string v = Common.Methods.readLast("Software\\" + Methods.companyName + "\\", regPmShwErrMsgs);
      if (v != null)
        if (v == "1")
          return true;
      return false;
    }

    public static string pmDebugMessagesValueGetOnOff()
    {
      if (pmDebugMessagesValueGet())
        return "ON";
      return "OFF";
    }

    public static void pmDebugMessagesValueSet(bool value)
    {
      string s = "Software\\" + Methods.companyName + "\\";
      if (value)
        Common.Methods.saveLast(s, regPmShwErrMsgs, "1");
      else
        Common.Methods.saveLast(s, regPmShwErrMsgs, "0");
      return;
    }

    public static void pmDebugMessagesValueSetOn()
    {
      pmDebugMessagesValueSet(true);
      return;
    }

    public static void pmDebugMessagesValueSetOff()
    {
      pmDebugMessagesValueSet(false);
      return;
    }
    //placement options

    public static string psPlacementOptionGet()
    {
      // A stored value is used only if it exactly matches one of the three uppercase codes.
      // Otherwise the default is 2D3D when aCommon.Methods.isWorkSpace returns true, and 2D when
      // it does not.
      string v = Common.Methods.readLast("Software\\" + Methods.companyName + "\\", regPsPlcmntOpts);
      if (v != null)
        if (Common.valid.str(v))
          if (v == d2 || v == d3 || v == d2d3)
            return v;

      if (aCommon.Methods.isWorkSpace())
        return d2d3;

      return d2;
    }

    public static string psDisplayOptionsFormGet()
    {
      string v = Common.Methods.readLast("Software\\" + Methods.companyName + "\\", "DisplayOptionsForm");
      // Null is returned, not a default, when the value is absent or is anything other than the
      // exact lowercase true or false.
      if (v != null && (v == "true" || v== "false"))
        return v;
      else
        return null;
    }

    public static bool isPsPlacementOption2D(string value)
    {
      // Passing null checks the stored option, and the match ignores case, so "2d" counts as 2D.
      if (value == null) 
        value = psPlacementOptionGet();
      if (Common.valid.str(value) && String.Compare(value, d2, true) == 0)  
        return true;  
      return false;
    }

    public static bool isPsPlacementOption2D3D(string value)
    {
      if (value == null) 
        value = psPlacementOptionGet();
      if (Common.valid.str(value) && String.Compare(value, d2d3, true) == 0) 
        return true;
      return false;
    }

    public static bool isPsPlacementOption3D(string value)
    {
      if (value == null) 
        value = psPlacementOptionGet();
      if (Common.valid.str(value) && String.Compare(value, d3, true) == 0) 
        return true;
      return false;
    }

    public static void psPlacementOptionSet(string value) // "2D", "3D" or "2D3D"
    {
      if (value != null)
        if (Common.valid.str(value))
        {
          // Uppercasing first lets "2d3d" be accepted and stored as "2D3D", the exact form that
          // psPlacementOptionGet requires.
          value = value.ToUpper();
          if (value == d2 || value == d3 || value == d2d3)
          {
            Common.Methods.saveLast("Software\\" + Methods.companyName + "\\", regPsPlcmntOpts, value);
            return;
          }
        }

      // This is reached for null, for text rejected by Common.valid.str and for any other code,
      // and nothing is saved.
      errorMessages.pmAlert("The value sent to psCommon.registry.psPlacementOptionSet was invalid.");
      return;
    }

    public static void psDisplayOptionsForm(string value) // true or false
    {
      // Unlike psPlacementOptionSet, other values, including "True", are dropped silently.
      if (value != null)
        if (value == "true" || value == "false")
        {
          Common.Methods.saveLast("Software\\" + Methods.companyName + "\\", "DisplayOptionsForm", value);
          return;
        }
      return;
    }
  }
}
