using System.Collections.Generic;
using System.Linq;
using Inventor;

namespace Autodesk.iLogic.Runtime
{
  /// <summary>
  /// Takes a snapshot of a sheet and of the tables whose top right corner touches its right or top
  /// edge. After the sheet is resized, MoveToNewEdge shifts those tables by however far the sheet's
  /// top right corner moved.
  /// </summary>
  internal class SideBoxes
  {
    private Sheet m_sheet;  // Sheet where the boxes are aligned
    private double m_eps;
    GBox2d m_originalSheetBox;  // The "snapshot" of the size of the input sheet
    /// <summary>
    /// Only tables within m_eps of the right or top edge at construction are listed here. The
    /// others are never moved.
    /// </summary>
    List<Justified<MovablePartsList>> m_partsLists = new List<Justified<MovablePartsList>>();  // The parts lists whose box is on a right or top edge
    List<Justified<MovableHoleTable>> m_holeTables = new List<Justified<MovableHoleTable>>();
    List<Justified<MovableRevisionTable>> m_revTables = new List<Justified<MovableRevisionTable>>();
    List<Justified<MovableCustomTable>> m_customTables = new List<Justified<MovableCustomTable>>();

    public SideBoxes(Sheet sheet, double eps)
    {
      m_sheet = sheet;
      m_eps = eps;

      // The box is taken before any resize. It is the reference for both the edge tests and the
      // later delta.
      GBox2d sheetBox = DrawingUtil.SheetRangeBox(sheet);
      m_originalSheetBox = sheetBox;

      foreach (PartsList obj in sheet.PartsLists)
      {
        Justifications just = TestOnRightOrTop(obj.RangeBox, sheetBox);
        if (just != Justifications.None)
        {
          m_partsLists.Add(new Justified<MovablePartsList>(new MovablePartsList(obj), just));
        }
      }
      foreach (HoleTable obj in sheet.HoleTables)
      {
        Justifications just = TestOnRightOrTop(obj.RangeBox, sheetBox);
        if (just != Justifications.None)
        {
          m_holeTables.Add(new Justified<MovableHoleTable>(new MovableHoleTable(obj), just));
        }
      }
      foreach (RevisionTable obj in sheet.RevisionTables)
      {
        Justifications just = TestOnRightOrTop(obj.RangeBox, sheetBox);
        if (just != Justifications.None)
        {
          m_revTables.Add(new Justified<MovableRevisionTable>(new MovableRevisionTable(obj), just));
        }
      }
      foreach (CustomTable obj in sheet.CustomTables)
      {
        Justifications just = TestOnRightOrTop(obj.RangeBox, sheetBox);
        if (just != Justifications.None)
        {
          m_customTables.Add(new Justified<MovableCustomTable>(new MovableCustomTable(obj), just));
        }
      }
    }

    /// <summary>
    /// Moves the tables in the input sheet to align with this sheet's
    /// top and right sides; compensates for changes to sheet size.
    /// </summary>
    /// <remarks>
    /// The constructor makes a snapshot of the size of the sheet and of the tables
    /// near its edges, to track how much to move the tables to keep them aligned
    /// with the right and top sides.
    /// </remarks>
    public void MoveToNewEdge(InventorServerObject app)
    {
      // Example: if the sheet's max corner moves from (42, 29.7) to (59.4, 42), delta is (17.4,
      // 12.3). Each table then keeps only the parts of delta for the edges it was on.
      GVector2d delta = DrawingUtil.SheetRangeBox(m_sheet).MaxPoint - m_originalSheetBox.MaxPoint;

      foreach (Justified<MovablePartsList> just in m_partsLists)
      {
        just.TranslateBy(delta, app);
      }
      foreach (Justified<MovableHoleTable> just in m_holeTables)
      {
        just.TranslateBy(delta, app);
      }
      foreach (Justified<MovableRevisionTable> just in m_revTables)
      {
        just.TranslateBy(delta, app);
      }
      foreach (Justified<MovableCustomTable> just in m_customTables)
      {
        just.TranslateBy(delta, app);
      }
    }

    /// <summary>
    /// Computes the distance that a box is from the right and top edges of a sheet.
    /// MaxPoint in the box is only used to compute relative positions WRT the right and
    /// top edges of the sheet, thus absolute coordinates are irrelevent for it.
    /// sheetBox should have the same coordinate system as the coordinates in box.
    /// 
    /// Returns which edges the box's top right corner is within eps of.
    /// </summary>
    private Justifications TestOnRightOrTop(Box2d box, GBox2d sheetBox)
    {
      double distToRight = box.MaxPoint.X - sheetBox.MaxPoint.X;
      double distToTop = box.MaxPoint.Y - sheetBox.MaxPoint.Y;

      // A box that sticks out past an edge counts as distance 0, so it is still treated as on that
      // edge.
      if (distToRight > 0.0)
        distToRight = 0.0;
      if (distToTop > 0.0)
        distToTop = 0.0;

      Justifications just = Justifications.None;
      // Example: with eps 0.1, box right 41.95 and sheet right 42, the distance is -0.05, which is
      // greater than -0.1, so the box is OnRight. The first test assigns and the second ORs, so
      // both flags can be set.
      if (distToRight > -m_eps)
        just = Justifications.OnRight;
      if (distToTop > -m_eps)
        just |= Justifications.OnTop;
      return just;
    }
  }

  /// <summary>
  /// m_just tells whether a translation should keep its horizontal part,
  /// its vertical part, both, or neither.
  /// </summary>
  internal class Justified<T> where T : IMovable
  {
    public T m_drawingObj;
    public Justifications m_just;

    public Justified(T drawingObj, Justifications just)
    {
      m_drawingObj = drawingObj;
      m_just = just;
    }
    public void TranslateBy(GVector2d delta, InventorServerObject app)
    {
      m_drawingObj.TranslateBy(FilterMove(delta), app);
    }
    public GVector2d FilterMove(GVector2d delta)
    {
      // These flags are inverted: true means the box was not on that edge, so that part of delta
      // is zeroed. Example: OnTop alone with delta (17.4, 12.3) gives (0, 12.3).
      bool notOnRight = (m_just & Justifications.OnRight) != Justifications.OnRight;
      bool notOnTop = (m_just & Justifications.OnTop) != Justifications.OnTop;
      return new GVector2d(notOnRight ? 0 : delta.X, notOnTop ? 0 : delta.Y);
    }
  }
}
