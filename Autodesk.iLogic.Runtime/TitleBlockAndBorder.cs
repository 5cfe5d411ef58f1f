using System;
using System.Collections.Generic;
using Inventor;

namespace Autodesk.iLogic.Runtime
{
  /// <summary>
  /// Swaps the title block or border on one sheet. A definition is looked up in this drawing first
  /// and copied from m_otherDrawingName only if it is absent here.
  /// </summary>
  internal class TitleBlockAndBorder
  {
    private Sheet m_sheet;
    private DrawingDocument m_doc;
    private InventorServerObject m_app;
    private string m_otherDrawingName;
    private bool m_keepExtraResources;

    internal TitleBlockAndBorder(Sheet sheet, DrawingDocument doc, InventorServerObject app, string otherDrawingName, bool keepExtraResources)
    {
      m_sheet = sheet;
      m_doc = doc;
      m_app = app;
      m_otherDrawingName = otherDrawingName;
      // With no other drawing name, replaced definitions are always kept.
      m_keepExtraResources = keepExtraResources || string.IsNullOrEmpty(otherDrawingName);
    }

    /// <summary>
    /// Gets the name of the sheet's title block; an empty string if it has no title block.
    /// </summary>
    internal string GetTitleBlockName()
    {
      if (m_sheet.TitleBlock != null)
        return m_sheet.TitleBlock.Name;
      return string.Empty;
    }

    /// <summary>
    /// If the sheet already has a title block, replaces it with one with the
    /// input name, otherwise adds one with that name.
    /// Caller must call OneUndoHelper.Begin().
    /// </summary>
    internal void SetTitleBlock(string name, params string[] promptedEntries)
    {
      TitleBlockDefinition formerTitleBlockDef = null;
      if (m_sheet.TitleBlock != null)
      {
        if (m_sheet.TitleBlock.Name == name)
        {
          // With the same name already in place, only the prompted entries are updated. With no
          // entries, the sheet is left untouched.
          if (promptedEntries.Length > 0)
            TitleBlockUpdatePromptedEntries(m_sheet.TitleBlock, promptedEntries);
          return;
        }
        // The former definition is captured before its block is deleted, so it can be removed once
        // nothing uses it.
        formerTitleBlockDef = m_sheet.TitleBlock.Definition;
      }

      TitleBlockDefinition titleBlockDef = FindTitleBlockDef(m_doc, name);
      if (titleBlockDef == null && !string.IsNullOrEmpty(m_otherDrawingName))
      {
        titleBlockDef = CopyTitleBlockFrom(m_otherDrawingName, name);
      }
      if (titleBlockDef == null)
      {
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.TitleBlockNotFound, name));
      }

      // This location is used only when the sheet had no title block.
      TitleBlockLocationEnum location = TitleBlockLocationEnum.kBottomRightPosition;
      if (m_sheet.TitleBlock != null)
      {
        location = m_sheet.TitleBlock.Location;  // Preserve the location of the replaced title block
        // The old block's Location must be read before Delete and the new block added after it.
        m_sheet.TitleBlock.Delete();
      }
      m_sheet.AddTitleBlock(titleBlockDef, location, promptedEntries);

      // Checked after the new block is added, so a definition still used elsewhere in the drawing
      // is kept.
      if (!m_keepExtraResources && formerTitleBlockDef != null && !formerTitleBlockDef.IsReferenced)
      {
        formerTitleBlockDef.Delete();
      }
    }

    /// <summary>
    /// Gets the named title block definition; null if none with that name.
    /// </summary>
    private static TitleBlockDefinition FindTitleBlockDef(DrawingDocument doc, string name)
    {
      foreach (TitleBlockDefinition titleBlockDef in doc.TitleBlockDefinitions)
      {
        if (titleBlockDef.Name == name)
          return titleBlockDef;
      }
      return null;
    }

    private TitleBlockDefinition CopyTitleBlockFrom(string otherDrawingName, string titleBlockName)
    {
      // Resolution returns the input unchanged when no candidate exists, hence the existence
      // check.
      string fileName = FileUtil.AbsoluteFileNameRelativeToDoc(otherDrawingName, m_doc as Document, m_app, true);
      if (string.IsNullOrEmpty(fileName) || !System.IO.File.Exists(fileName))
      {
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.DrawingResourceFileNotFound, "TitleBlock", otherDrawingName));
      }

      DrawingDocument doc = OpenOtherDrawingDoc(fileName, "TitleBlock");

      // Find the title block name among the title block definitions in that drawing.
      // Otherwise caller will be left with no title block in this drawing.
      TitleBlockDefinition foundTBDef = FindTitleBlockDef(doc, titleBlockName);
      if (foundTBDef == null)
      {
        // The opened drawing is released on every path once OpenOtherDrawingDoc has returned it.
        doc.ReleaseReference();
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.TitleBlockNotFoundInFile, otherDrawingName, titleBlockName));
      }

      TitleBlockDefinition tbDef = foundTBDef.CopyTo(m_doc as _DrawingDocument, true);
      doc.ReleaseReference();
      return tbDef;
    }

    private static void TitleBlockUpdatePromptedEntries(TitleBlock titleBlock, params string[] promptedEntries)
    {
      PromptedEntryTextBoxes textBoxes = new PromptedEntryTextBoxes(titleBlock.Definition.Sketch.TextBoxes);
      int i = 0;
      // Entries pair with prompted text boxes in list order. Extra entries are ignored and extra
      // boxes keep their text. Only text that differs is written.
      foreach (PromptedEntryTextBox pet in textBoxes.PromptedEntryTextBoxList())
      {
        if (i >= promptedEntries.Length)
          break;
        TextBox textBox = pet.TextBox;
        if (titleBlock.GetResultText(textBox) != promptedEntries[i])
          titleBlock.SetPromptResultText(textBox, promptedEntries[i]);
        ++i;
      }
    }

    /// <summary>
    /// Gets the name of the sheet's border; an empty string if it has no border.
    /// </summary>
    internal string GetBorderName()
    {
      if (m_sheet.Border != null)
        return m_sheet.Border.Name;
      return string.Empty;
    }

    /// <summary>
    /// Replaces any pre-existing sheet border by one with the input name, or adds one
    /// if no pre-exisiting border.
    /// Caller must call OneUndoHelper.Begin() in Visual Generation context.
    /// </summary>
    internal void SetBorder(string name, params string[] promptedEntries)
    {
      BorderDefinition formerBorderDef = null;
      if (m_sheet.Border != null)
      {
        if (m_sheet.Border.Name == name)
        {
          if (promptedEntries.Length > 0)
            BorderUpdatePromptedEntries(m_sheet.Border, promptedEntries);
          return;
        }
        formerBorderDef = m_sheet.Border.Definition;
      }

      BorderDefinition borderDef = FindBorderDef(m_doc, name);
      if (borderDef == null && !string.IsNullOrEmpty(m_otherDrawingName))
      {
        borderDef = CopyBorderFrom(m_otherDrawingName, name);
      }
      if (borderDef == null)
      {
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.BorderNotFound, name));
      }

      if (m_sheet.Border != null)
      {
        m_sheet.Border.Delete();
      }
      // A default definition goes through AddDefaultBorder, so promptedEntries are not applied to
      // it.
      if (borderDef.IsDefault)
      {
        m_sheet.AddDefaultBorder();
      }
      else
      {
        m_sheet.AddBorder(borderDef, promptedEntries);
      }
      // A default border definition is never deleted.
      if (!m_keepExtraResources && formerBorderDef != null && !formerBorderDef.IsReferenced && !formerBorderDef.IsDefault)
      {
        formerBorderDef.Delete();
      }
    }

    /// <summary>
    /// Gets the named border definition; null if none with that name.
    /// </summary>
    private static BorderDefinition FindBorderDef(DrawingDocument doc, string name)
    {
      foreach (BorderDefinition borderDef in doc.BorderDefinitions)
      {
        if (borderDef.Name == name)
          return borderDef;
      }
      return null;
    }

    private BorderDefinition CopyBorderFrom(string otherDrawingName, string borderName)
    {
      string fileName = FileUtil.AbsoluteFileNameRelativeToDoc(otherDrawingName, m_doc as Document, m_app, true);
      if (string.IsNullOrEmpty(fileName) || !System.IO.File.Exists(fileName))
      {
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.DrawingResourceFileNotFound, "Border", otherDrawingName));
      }

      DrawingDocument doc = OpenOtherDrawingDoc(fileName, "Border");

      // Find the border name among the border definitions in that drawing.
      // Otherwise caller will be left with no border in this drawing.
      BorderDefinition foundBrdrDef = FindBorderDef(doc, borderName);
      if (foundBrdrDef == null)
      {
        doc.ReleaseReference();
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.BorderNotFoundInFile, otherDrawingName, borderName));
      }

      BorderDefinition brdrDef = foundBrdrDef.CopyTo(m_doc as _DrawingDocument, true);
      doc.ReleaseReference();
      return brdrDef;
    }

    private static void BorderUpdatePromptedEntries(Border border, params string[] promptedEntries)
    {
      PromptedEntryTextBoxes textBoxes = new PromptedEntryTextBoxes(border.Definition.Sketch.TextBoxes);
      int i = 0;
      foreach (PromptedEntryTextBox pet in textBoxes.PromptedEntryTextBoxList())
      {
        if (i >= promptedEntries.Length)
          break;
        TextBox textBox = pet.TextBox;
        if (border.GetResultText(textBox) != promptedEntries[i])
          border.SetPromptResultText(textBox, promptedEntries[i]);
        ++i;
      }
    }

    /// <summary>
    /// Opens the file without showing it. Any failure, or a document that is not a drawing, becomes
    /// an ArgumentException. The caller owns the returned reference and must release it.
    /// </summary>
    private DrawingDocument OpenOtherDrawingDoc(string fileName, string callerName)
    {
      Document doc = null;
      int ind = 0;
      try
      {
        doc = m_app.Documents.Open(fileName, false);
      }
      catch
      {
        // Marks that Open threw, so there is no reference to release.
        ind = -1;
      }
      if (ind != 0 || doc == null || doc.DocumentType != DocumentTypeEnum.kDrawingDocumentObject)
      {
        if (ind == 0 && doc != null)
          doc.ReleaseReference();
        throw new System.ArgumentException(string.Format(
            System.Globalization.CultureInfo.CurrentCulture,
            Resources.ExceptionMsgs.DrawingResourceFileCannotBeOpened, callerName, fileName));
      }
      return doc as DrawingDocument;
    }
  }
}
