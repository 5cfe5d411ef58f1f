/*
 * Wraps an Inventor drawing view for iLogic rules. Positions, sizes and spacings are exchanged in
 * the drawing's document length units and converted to and from database units before the view is
 * touched, and view spacing and corner placement are worked out from view centers, sizes and the
 * sheet or border range. Balloon reattachment runs through a CadViewBalloons created on first use:
 * it finds the view's unattached balloons, builds a ComponentBalloonEligibility from the attached
 * ones, attaches near-coincident leaders first, then repeatedly the nearest remaining ones, and
 * finally swaps balloons between normal and hidden layers with HiddenLayerMover. Curve lookups
 * cache the view's drawing curves and their line or 25-point polyline approximations. Small
 * helpers move tables and views through IMovable and collect text boxes carrying a numbered prompt
 * tag, sorted by that number.
 */
using System;
using System.Collections.Generic;
using Autodesk.iLogic.Interfaces;
using Autodesk.iLogic.Runtime.Resources;
using Autodesk.iLogic.Types;
using Inventor;
using ICadDrawingView = Autodesk.iLogic.Interfaces.ICadDrawingView;

namespace Autodesk.iLogic.Runtime
{
    /// <summary>
    /// The wrapper around Inventor's DrawingView.
    /// </summary>
    public class CadDrawingView : ICadDrawingView
    {
        private readonly DrawingView m_view;
        private readonly CadDrawingSheet m_cadSheet;
        private readonly Sheet m_sheet;
        private readonly DrawingDocument m_doc;
        private readonly InventorServerObject m_app;
        /// <summary>
        /// Tolerance of 0.0001 document length units, held in database units so it can be compared
        /// directly with the spacings and move vectors computed below.
        /// </summary>
        private readonly double m_eps;
        /// <summary>
        /// Created on the first read of Balloons and reused afterwards, so the component name lists
        /// given to it carry over between Reattach calls.
        /// </summary>
        private CadViewBalloons m_balloons;

        public CadDrawingView(DrawingView view, CadDrawingSheet cadSheet)
        {
            m_view = view;
            m_cadSheet = cadSheet;
            m_sheet = cadSheet.Sheet;
            m_doc = cadSheet.Document;
            m_app = cadSheet.InventorServerObject;
            UnitsOfMeasure uom = m_doc.UnitsOfMeasure;
            // With inches as document units, 0.0001 in becomes 0.000254 in Inventor's centimeter
            // database units.
            m_eps = uom.ConvertUnits(0.0001, uom.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
        }

        /// <summary>
        /// The view name.
        /// </summary>
        public string Name
        {
            get
            {
                return m_view.Name;
            }
        }

        /// <summary>
        /// Set the center position of this view on the sheet.
        /// </summary>
        /// <param name="centerX">The centerX to set.</param>
        /// <param name="centerY">The centerY to set.</param>
        public void SetCenter(double centerX, double centerY)
        {
            // Every method here that changes the view goes through the sheet's activation check
            // before it writes anything.
            m_cadSheet.ActivateSheetIfRequired();

            UnitsOfMeasure uom = m_doc.UnitsOfMeasure;
            // Callers pass document units; the view's Center is set in database units.
            centerX = uom.ConvertUnits(centerX, uom.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
            centerY = uom.ConvertUnits(centerY, uom.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
            Point2d pos = m_app.TransientGeometry.CreatePoint2d(centerX, centerY);
            m_view.Center = pos;
        }

        /// <summary>
        /// The center of this drawing view.
        /// </summary>
        public DocumentUnitsPoint2d Center
        {
            get
            {
                // The zero point is only a carrier; its database-unit value is replaced with the
                // view's center, and the setter writes the value's database coordinates straight
                // back without any conversion.
                return new DocumentUnitsPoint2d(m_app, m_doc.UnitsOfMeasure, 0.0, 0.0)
                {
                    InDatabaseUnits = m_view.Center
                };
            }
            set
            {
                m_cadSheet.ActivateSheetIfRequired();

                m_view.Center = value.InDatabaseUnits;
            }
        }

        /// <summary>
        /// The spacing between this view and the given one.
        /// </summary>
        /// <returns>The spacing between the views according to current units settings.</returns>
        public double get_SpacingBetween(ICadDrawingView otherView)
        {
            Vector2d DummyOut;
            int DummyVal;
            // Passing 0 makes GetSpacingBetween take its sign from the actual offset, so the
            // result is the edge-to-edge gap along the dominant axis, negative when the views
            // overlap on that axis.
            double spacing = GetSpacingBetween(otherView, 0.0, out DummyOut, out DummyVal);
            var du = m_doc.UnitsOfMeasure;
            return du.ConvertUnits(spacing, UnitsTypeEnum.kDatabaseLengthUnits, du.LengthUnits);
        }

        /// <summary>
        /// Set the spacing between this view and the given one. The given view will not
        /// be moved.
        /// </summary>
        /// <param name="otherView">The other view.</param>
        /// <param name="Value">The spacing according to current units settings.</param>
        public void set_SpacingBetween(ICadDrawingView otherView, double Value)
        {
            m_cadSheet.ActivateSheetIfRequired();

            var valueInDb = m_doc.UnitsOfMeasure.ConvertUnits(Value, m_doc.UnitsOfMeasure.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);

            Point2d oldPos = View.Position;
            Vector2d diff;
            int axis;
            // The wanted value goes in here so its sign picks the side whose gap is measured; a
            // negative value asks for this view on the negative side of the other view.
            double spacing = GetSpacingBetween(otherView, valueInDb, out diff, out axis);
            if (Math.Abs(spacing - valueInDb) < m_eps)
            {
                return; // spacing as required
            }

            // The view moves along the line joining the two positions, and dividing by that
            // direction's component on the measured axis makes the gap change by exactly the
            // difference. Example: diff (10, 5), gap 5, wanted 8: direction (0.894, 0.447),
            // moveDist 3 / 0.894 = 3.354, so the view moves by (3, 1.5) and the x gap becomes 8.
            double moveDist = (valueInDb - spacing);
            var moveDir = m_app.TransientGeometry.CreateVector2d(diff.X, diff.Y);
            moveDir.Normalize();
            if (axis == 0)
            {
                moveDist /= moveDir.X;
            }
            else
            {
                moveDist /= moveDir.Y;
            }

            /* Calculate new position */
            Point2d newPos = m_app.TransientGeometry.CreatePoint2d(
                oldPos.X + moveDist * moveDir.X, oldPos.Y + moveDist * moveDir.Y);

            // Only this view moves; the other view's position is just read.
            View.Position = newPos;
        }

        /// <summary>
        /// The spacing between this view and the given one.
        /// </summary>
        /// <param name="otherViewName">Name of the other view.</param>
        /// <returns>The spacing between the views according to current units settings.</returns>
        public double get_SpacingBetween(string otherViewName)
        {
            // The name is resolved through the sheet, then the view overload does the work.
            ICadDrawingView otherView = m_cadSheet.get_View(otherViewName);
            return get_SpacingBetween(otherView);
        }

        /// <summary>
        /// Set the spacing between this view and the given one. The given view will not
        /// be moved.
        /// </summary>
        /// <param name="otherViewName">Name of the other view.</param>
        /// <param name="Value">The spacing according to current units settings.</param>
        public void set_SpacingBetween(string otherViewName, double Value)
        {
            m_cadSheet.ActivateSheetIfRequired();

            ICadDrawingView otherView = m_cadSheet.get_View(otherViewName);
            set_SpacingBetween(otherView, Value);
        }

        /// <summary>
        /// Set the spacing between this view and the nearest sheet corner.
        /// If no border is specified, the sheet range will be used.
        /// </summary>
        /// <param name="distanceX">The distance between this view and the sheet's right or left hand edge.</param>
        /// <param name="distanceY">The distance between this view and the sheet's upper or lower edge.</param>
        public void SetSpacingToCorner(double distanceX, double distanceY)
        {
            // With Default, GetMoveToCorner picks the corner of the quadrant in which the view
            // center lies relative to the sheet center.
            SetSpacingToCorner(distanceX, distanceY, SheetCorner.Default);
        }

        /// <summary>
        /// Set the spacing between this view and the given sheet corner.
        /// If no border is specified, the sheet range will be used.
        /// Only the view geometry is considered but not notes, balloons etc.
        /// </summary>
        /// <param name="distanceX">The distance between this view and the sheet's right or left hand edge.</param>
        /// <param name="distanceY">The distance between this view and the sheet's upper or lower edge.</param>
        /// <param name="corner">The corner with which to determine the direction. With
        /// SheetCorner.Default the corner nearest to the view is used.</param>
        public void SetSpacingToCorner(double distanceX, double distanceY, SheetCorner corner)
        {
            m_cadSheet.ActivateSheetIfRequired();

            UnitsOfMeasure uom = m_doc.UnitsOfMeasure;
            distanceX = uom.ConvertUnits(distanceX, uom.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
            distanceY = uom.ConvertUnits(distanceY, uom.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
            // Signs of the inputs are dropped; the direction comes from the chosen corner alone.
            GVector2d distWanted = new GVector2d(Math.Abs(distanceX), Math.Abs(distanceY));
            double[] move = GetMoveToCorner(distWanted, corner);
            GVector2d moveVector = new GVector2d(move[0], move[1]);
            // Both components are computed for the exact target, so a move shorter than the
            // tolerance means the view is already in place.
            if (moveVector.Length < m_eps)
            {
                return; // spacing as required
            }

            /* Calculate new position */
            Point2d oldPos = View.Position;
            View.Position = m_app.TransientGeometry.CreatePoint2d(
                oldPos.X + moveVector.X, oldPos.Y + moveVector.Y);
        }

        /// <summary>
        /// Get the Inventor DrawingView.
        /// </summary>
        public DrawingView View
        {
            get
            {
                return m_view;
            }
        }

        /// <summary>
        /// The height of the drawing view.
        /// </summary>
        public double Height
        {
            get
            {
                UnitsOfMeasure uom = m_doc.UnitsOfMeasure;
                return uom.ConvertUnits(m_view.Height, UnitsTypeEnum.kDatabaseLengthUnits, uom.LengthUnits);
            }
        }

        /// <summary>
        /// The width of the drawing view.
        /// </summary>
        public double Width
        {
            get
            {
                UnitsOfMeasure uom = m_doc.UnitsOfMeasure;
                return uom.ConvertUnits(m_view.Width, UnitsTypeEnum.kDatabaseLengthUnits, uom.LengthUnits);
            }
        }

        /// <summary>
        /// The scale of the drawing view.
        /// </summary>
        public double Scale
        {
            get
            {
                return m_view.Scale;
            }
            set
            {
                m_cadSheet.ActivateSheetIfRequired();

                // A scale taken from a base view cannot be set here; the attempt throws an
                // ArgumentException naming the view.
                if (m_view.ScaleFromBase)
                {
                    ThrowScaleFromBaseException();
                }

                m_view.Scale = value;
            }
        }

        /// <summary>
        /// The scale as string display of the drawing view.
        /// </summary>
        public string ScaleString
        {
            get
            {
                return m_view.ScaleString;
            }
            set
            {
                m_cadSheet.ActivateSheetIfRequired();

                if (m_view.ScaleFromBase)
                {
                    ThrowScaleFromBaseException();
                }

                m_view.ScaleString = value;
            }
        }

        /// <summary>
        /// The referenced model document.
        /// </summary>
        public Document ModelDocument
        {
            get
            {
                // Views without a referenced document descriptor give null instead of a document.
                if (m_view.ReferencedDocumentDescriptor != null)
                {
                    return (Document)m_view.ReferencedDocumentDescriptor.ReferencedDocument;
                }
                return null;
            }
        }

        /// <summary>
        /// The model factory document
        /// </summary>
        public Inventor.Document ModelFactoryDocument
        {
            get { return Autodesk.iLogic.Runtime.ModelStateUtils.GetFactoryDocument(this.ModelDocument); }
        }

        /// <summary>
        /// iLogic methods to work with balloons (item identifiers).
        /// </summary>
        public ICadViewBalloons Balloons
        {
            get
            {
                // Creating CadViewBalloons also switches on the drawing's
                // PreserveOrphanedAnnotations setting, so that happens on the first read of this
                // property.
                if (m_balloons == null)
                {
                    m_balloons = new CadViewBalloons(this);
                }

                return m_balloons;
            }
        }

        /// <summary>
        /// Returns the signed edge gap between this view and otherView along the axis where their
        /// positions differ most; diff receives the vector from otherView to this view and axis
        /// receives 0 for x or 1 for y. Example: other at x 10 with width 4, this at x 20 with
        /// width 6, diff (10, 0): result 10 - (2 + 3) = 5.
        /// </summary>
        private double GetSpacingBetween(ICadDrawingView otherView, double distWanted, out Vector2d diff, out int axis)
        {
            /* Determine axis to use by highest difference of position */
            Point2d otherPos = otherView.View.Position;
            Point2d thisPos = View.Position;
            diff = otherPos.VectorTo(thisPos);
            double result = 0.0;
            // On a tie, such as identical positions, the y axis is used.
            if (Math.Abs(diff.X) > Math.Abs(diff.Y))
            {
                // Zero serves as "no wanted value", and the sign of the actual offset is then used
                // instead.
                if (distWanted == 0.0)
                {
                    distWanted = diff.X;
                }
                axis = 0;
                // Subtracting the two half widths turns the center distance into an edge distance;
                // with a negative sign the half widths are added, measuring toward the opposite
                // side.
                result = diff.X - (SignNoZero(distWanted) * ((otherView.View.Width / 2.0) + (View.Width / 2.0)));
            }
            else
            {
                if (distWanted == 0.0)
                {
                    distWanted = diff.Y;
                }
                axis = 1;
                result = diff.Y - (SignNoZero(distWanted) * ((otherView.View.Height / 2.0) + (View.Height / 2.0)));
            }
            return result;
        }

        /// <summary>
        /// The move vector that places the view at the wanted distance from the corner.
        /// Index 0 is the x component, index 1 the y component.
        /// </summary>
        /// <param name="distWanted">The absolute distance wanted from view to corner.</param>
        /// <param name="corner">The sheet corner.</param>
        /// <returns>The move vector components.</returns>
        private double[] GetMoveToCorner(GVector2d distWanted, Autodesk.iLogic.Interfaces.SheetCorner corner)
        {
            // The sheet box is the border's range when there is a border, otherwise the whole
            // sheet.
            GBox2d sheetBox = DrawingUtil.SheetRangeBox(m_sheet);
            GVector2d distFromSheetCenter = new GPoint2d(m_view.Center) - sheetBox.Center;
            GBox2d viewRange = DrawingUtil.ViewRangeBox(m_view);
            double[] move = new double[2];
            // Each entry chooses per axis whether the view is aligned to the low (0) or high (1)
            // edge of the sheet box.
            int[] quadIndex = new int[2]; // index 0 = x axis; index 1 = y axis; 0 = -; 1 = +;
            // determine quadrant
            if (corner == SheetCorner.Default)
            {
                for (int i = 0; i < 2; i++)  // 2d
                {
                    // A view centered exactly on the sheet center counts as lying on the high
                    // side.
                    if (distFromSheetCenter[i] >= 0.0)
                    {
                        quadIndex[i] = 1;
                    }
                    else
                    {
                        quadIndex[i] = 0;
                    }
                }
            }
            else
            {
                // Any value not listed leaves both entries 0, which selects the low x and low y
                // edges.
                switch (corner)
                {
                    case SheetCorner.LowerRightCorner:
                        quadIndex[0] = 1; break;
                    case SheetCorner.UpperRightCorner:
                        quadIndex[0] = 1; quadIndex[1] = 1; break;
                    case SheetCorner.UpperLeftCorner:
                        quadIndex[1] = 1; break;
                }
            }
            // operate in the determined quadrant
            for (int i = 0; i < 2; i++)
            {
                if (quadIndex[i] == 0)
                {
                    // Low edge: the move puts the view's minimum at sheet minimum plus the
                    // distance. Example: sheet 0..40, view 5..15, distance 2 gives 0 + 2 - 5 = -3,
                    // so the view ends at 2..12.
                    move[i] = sheetBox[0][i] + distWanted[i] - viewRange[0][i];
                }
                else
                {
                    // High edge: the move puts the view's maximum at the sheet maximum minus the
                    // distance. Example: sheet 0..40, view 5..15, distance 2 gives 40 - 17 = 23,
                    // so the view ends at 28..38.
                    move[i] = sheetBox[1][i] - (viewRange[1][i] + distWanted[i]);
                }
            }
            return move;
        }

        /// <summary>
        /// Never returns 0.0.
        /// </summary>
        /// <param name="value">Input value.</param>
        /// <returns>-1 or 1.</returns>
        private static double SignNoZero(double value)
        {
            // Zero maps to +1, so a zero offset still gives a definite side.
            return value < 0.0 ? -1.0 : 1.0;
        }

        private void ThrowScaleFromBaseException()
        {
            throw new ArgumentException(string.Format(
                System.Globalization.CultureInfo.CurrentCulture,
                ExceptionMsgs.CannotChangeViewScale, m_view.Name));
        }

        internal Sheet Sheet
        {
            get
            {
                return m_sheet;
            }
        }

        internal DrawingDocument Document
        {
            get
            {
                return m_doc;
            }
        }

        internal InventorServerObject InventorServerObject
        {
            get
            {
                return m_app;
            }
        }
    }

    internal class CadViewBalloons : ICadViewBalloons
    {
        /// <summary>
        /// Reattach returns without changes when the sheet status has any of these bits set.
        /// </summary>
        private const int VariableOrProjectedSheetStatusMask = 65;

        private CadDrawingView m_cadView;
        /// <summary>
        /// Names given through DoNotAttachToComponent; they are resolved to occurrences only inside
        /// Reattach, and only for assembly models.
        /// </summary>
        private List<string> m_doNotAttachToComponentNames = new List<string>();
        /// <summary>
        /// Names given through AttachToComponent; once any of them resolves, only those occurrences
        /// can receive balloons.
        /// </summary>
        private List<string> m_attachToComponentNames = new List<string>();
        private HiddenLayerMover m_hiddenLayerMover;
        /// <summary>
        /// Fetched once from the view and shared by both curve finders for the lifetime of this
        /// object.
        /// </summary>
        private DrawingCurvesEnumerator m_curves; // filled on demand
        /// <summary>
        /// Line or polyline approximation for each curve, built on first use and reused for later
        /// distance queries.
        /// </summary>
        private readonly Dictionary<DrawingCurve, IGCurve2d> m_curveGeom = new Dictionary<DrawingCurve, IGCurve2d>();

        public CadViewBalloons(CadDrawingView cadView)
        {
            m_cadView = cadView;
            m_hiddenLayerMover = new HiddenLayerMover(m_cadView.Document);
            DrawingSettings ds = m_cadView.Document.DrawingSettings;
            // The setting belongs to the whole drawing document and stays on after this object is
            // gone.
            if (!ds.PreserveOrphanedAnnotations)
            {
                ds.PreserveOrphanedAnnotations = true;
            }
        }

        public void DoNotAttachToComponent(string componentName)
        {
            // Duplicate names are ignored, so repeated calls leave one entry.
            if (!m_doNotAttachToComponentNames.Contains(componentName))
            {
                m_doNotAttachToComponentNames.Add(componentName);
            }
        }

        public void AttachToComponent(string componentName)
        {
            if (!m_attachToComponentNames.Contains(componentName))
            {
                m_attachToComponentNames.Add(componentName);
            }
        }

        public void Reattach()
        {
            if (((int)m_cadView.Sheet.Status & VariableOrProjectedSheetStatusMask) != 0)
            {
                return; // variable sheets with projected views may be changed during iLogic execution
            }

            if (!DrawingUtil.IsModelView(m_cadView.View))
            {
                return; // image views do not have balloons
            }

            // This collection holds the balloons of every view on the sheet; BalloonIsOfInterest
            // filters it down to this view.
            var balloons = m_cadView.Sheet.Balloons;

            // 1. Check if there are unattached balloons at all
            int unattachedNum = 0;
            // Counting first lets the method return before it builds the eligibility data or
            // fetches curves.
            foreach (Balloon balloon in balloons)
            {
                if (BalloonIsOfInterest(balloon))
                {
                    ++unattachedNum;
                }
            }
            if (unattachedNum == 0)
            {
                return; // nothing to do
            }

            // Eligibility is rebuilt on each call from the balloons already attached in this view,
            // so those components are not ballooned twice.
            var componentTest = new ComponentBalloonEligibility();
            componentTest.AlreadyBallooned(balloons, m_cadView.View);
            // For a model that is not an assembly both name lists are ignored.
            AssemblyDocument assemDoc = m_cadView.ModelDocument as AssemblyDocument;
            if (assemDoc != null)
            {
                componentTest.DoNotAttachTo(m_doNotAttachToComponentNames, assemDoc);
                componentTest.AttachTo(m_attachToComponentNames, assemDoc);
            }

            // 2. Attach balloons which are very close
            foreach (Balloon balloon in balloons)
            {
                if (BalloonIsOfInterest(balloon))
                {
                    // A leaf node lying practically on a wanted curve is attached where it is,
                    // which keeps the balloon's placement unchanged.
                    ReconnectBalloonVeryClose(balloon, componentTest);
                }
            }

            // 3. Attach the rest
            ReconnectBalloonsToNearest(balloons, componentTest);

            // 4. Move hidden balloons to hidden layer
            m_hiddenLayerMover.MoveBalloons(m_cadView.Sheet);
        }

        private bool BalloonIsOfInterest(Balloon balloon)
        {
            // Only unattached balloons whose parent view is this view take part.
            return !balloon.Attached && balloon.ParentView == m_cadView.View;
        }

        private void ReconnectBalloonsToNearest(Balloons balloons, ComponentBalloonEligibility componentTest)
        {
            // Repeats passes until one attaches nothing. In each pass every remaining balloon gets
            // a candidate point, candidates are handled nearest first, and each attachment marks
            // its component as ballooned, so a farther balloon in the same pass cannot take that
            // component again and waits for the next pass with the updated eligibility.
            var balloonsNearPoints = new List<BalloonWithNearPoint>();
            var noNearPointBalloons = new List<Balloon>();
            int maybeNextCount = 0;
            do
            {
                // find near points to unconnected balloons not yet considered
                foreach (Balloon balloon in balloons)
                {
                    if (BalloonIsOfInterest(balloon))
                    {
                        // Eligibility only narrows over the passes, so a balloon that found no
                        // candidate curve will not find one later.
                        if (noNearPointBalloons.Contains(balloon))
                        {
                            continue;
                        }

                        GPoint2dOnCurve nearPoint = null;
                        // The first leaf node that finds a candidate decides the curve for the
                        // whole balloon.
                        foreach (LeaderNode leaderNode in balloon.Leader.AllLeafNodes)
                        {
                            nearPoint = FindClosestPoint(leaderNode.Position, balloon.Position, componentTest);
                            if (nearPoint != null)
                            {
                                break;
                            }
                        }

                        if (nearPoint == null)
                        {
                            noNearPointBalloons.Add(balloon);
                        }
                        else
                        {
                            balloonsNearPoints.Add(new BalloonWithNearPoint(balloon, nearPoint));
                        }
                    }
                }

                if (balloonsNearPoints.Count == 0)
                {
                    break;
                }
                // Ascending squared distance, so the balloon closest to its curve claims a
                // component first.
                balloonsNearPoints.Sort(BalloonWithNearPoint.Compare);

                // Reconnect the balloons whose near point lies on a wanted component
                maybeNextCount = 0;
                foreach (BalloonWithNearPoint bnp in balloonsNearPoints)
                {
                    DrawingCurve curve = bnp.NearPoint.Curve;
                    var comp = BalloonUtil.GetCurveComponent(curve);
                    // Checked again here because an earlier entry in this same pass may already
                    // have claimed the component.
                    if (componentTest.BalloonWanted(comp))
                    {
                        ReconnectBalloonToNearPoint(bnp.Balloon, bnp.NearPoint, componentTest);
                        ++maybeNextCount;
                    }
                }
                // Entries are rebuilt from scratch in the next pass, so leftovers are looked at
                // again against the narrower eligibility.
                balloonsNearPoints.Clear();
            } while (maybeNextCount > 0);
        }

        private void ReconnectBalloonVeryClose(Balloon balloon, ComponentBalloonEligibility componentTest)
        {
            foreach (LeaderNode leaderNode in balloon.Leader.AllLeafNodes)
            {
                var curvePoint = FindCurvePointAtPosition(leaderNode.Position, componentTest);
                if (curvePoint != null)
                {
                    // Each leaf node near a wanted curve is attached on its own, and that
                    // component is then excluded from later attachments.
                    leaderNode.AttachedEntity = curvePoint.CreateGeometryIntent(m_cadView.Sheet, m_cadView.InventorServerObject);
                    componentTest.AddAlreadyBallooned(curvePoint.Curve);
                }
            }
        }

        private void ReconnectBalloonToNearPoint(
            Balloon balloon,
            GPoint2dOnCurve nearPoint,
            ComponentBalloonEligibility componentTest)
        {
            // Each leaf position is recorded before its attachment, so the jump caused by
            // attaching can be measured afterwards.
            var leaderNodes = new List<LeaderNodeWithOldPos>();
            foreach (LeaderNode leaderNode in balloon.Leader.AllLeafNodes)
            {
                leaderNodes.Add(new LeaderNodeWithOldPos(leaderNode));
                // All leaf nodes attach to the same near point.
                leaderNode.AttachedEntity = nearPoint.CreateGeometryIntent(m_cadView.Sheet, m_cadView.InventorServerObject);
                componentTest.AddAlreadyBallooned(nearPoint.Curve);
            }
            if (leaderNodes.Count == 0)
            {
                return;
            }

            // Move the rest in the same direction as the first leader node
            GVector2d move = leaderNodes[0].Move;
            // A squared length under 0.001 is a move under about 0.03 database units.
            if (move.LengthSquared < 0.001)
            {
                return; // it is not worth to do the movement
            }
            foreach (LeaderNode leaderNode in balloon.Leader.AllNodes)
            {
                if (leaderNode != leaderNodes[0].LeaderNode)
                {
                    leaderNode.Position = m_cadView.InventorServerObject.TransientGeometry.CreatePoint2d(
                        leaderNode.Position.X + move.X,
                        leaderNode.Position.Y + move.Y);
                }
            }
        }

        private GPoint2dOnCurve FindCurvePointAtPosition(Point2d pos, ComponentBalloonEligibility componentTest)
        {
            DrawingView view = m_cadView.View;
            if (m_curves == null)
            {
                // Passing null asks the view for its drawing curves without a model-geometry
                // filter; the result is cached in m_curves.
                m_curves = view.get_DrawingCurves(null);
            }
            foreach (DrawingCurve curve in m_curves)
            {
                // Returns the first wanted curve in enumeration order that passes the distance
                // threshold, not the closest one.
                if (componentTest.BalloonWanted(curve))
                {
                    GPoint2dOnCurve pt = FindPointOnCurve(pos, curve);
                    if (pt != null)
                    {
                        return pt;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// The curve is chosen by its distance to pos (a leader tip), then the point on that curve
        /// is taken nearest basePoint (the balloon position) when one is given. Returns null when
        /// no curve is wanted.
        /// </summary>
        private GPoint2dOnCurve FindClosestPoint(Point2d pos, Point2d basePoint, ComponentBalloonEligibility componentTest)
        {
            DrawingView view = m_cadView.View;
            if (m_curves == null)
            {
                m_curves = view.get_DrawingCurves(null);
            }
            GPoint2dOnCurve foundPoint = null;
            DrawingCurve foundCurve = null;
            foreach (DrawingCurve curve in m_curves)
            {
                if (componentTest.BalloonWanted(curve))
                {
                    GPoint2dOnCurve pt = FindClosePointOnCurve(pos, curve);
                    // FindClosePointOnCurve returns a point for every curve, so the first wanted
                    // curve always starts the minimum.
                    if (foundPoint == null || pt.DistanceSquared < foundPoint.DistanceSquared)
                    {
                        foundPoint = pt;
                        foundCurve = curve;
                    }
                }
            }
            if (basePoint != null && foundCurve != null)
            {
                foundPoint = FindClosePointOnCurve(basePoint, foundCurve);
            }
            return foundPoint;
        }

        /// <summary>
        /// Distances are squared database-unit distances to the cached approximation, not to the
        /// exact curve.
        /// </summary>
        private GPoint2dOnCurve FindClosePointOnCurve(Point2d pos, DrawingCurve curve)
        {
            IGCurve2d geom;
            if (!m_curveGeom.TryGetValue(curve, out geom))
            {
                // Straight curves are taken exactly from their start and end points.
                if (curve.CurveType == CurveTypeEnum.kLineCurve || 
                    curve.CurveType == CurveTypeEnum.kLineSegmentCurve)
                {
                    geom = new GLine2d(new GPoint2d(curve.StartPoint), new GPoint2d(curve.EndPoint));
                }
                else
                {
                    Curve2dEvaluator c2d = curve.Evaluator2D;
                    double pMin, pMax;
                    c2d.GetParamExtents(out pMin, out pMax);
                    
                    // Other curves are sampled at 25 evenly spaced parameters from pMin to pMax
                    // inclusive; with extents 0..1 the step is 1/24 and the last sample lands on
                    // 1.
                    int ptCount = 25;
                    double param = pMin;
                    double step = (pMax - pMin) / (ptCount - 1);
                    double[] param0 = new double[ptCount];
                    double[] pts = new double[0];

                    for (int i = 0; i < ptCount; i++)
                    {
                        param0[i] = param;
                        param += step;
                    }
                    // The evaluator fills pts with the coordinates of all samples, which form the
                    // polyline.
                    c2d.GetPointAtParam(ref param0, ref pts);
                    geom = new GPolyline2d(ptCount, pts);
                }
                m_curveGeom[curve] = geom;
            }

            double distanceSquared;
            GPoint2d foundPoint = geom.GetClosePoint(new GPoint2d(pos), out distanceSquared);
            return new GPoint2dOnCurve(foundPoint, curve, distanceSquared);
        }

        private GPoint2dOnCurve FindPointOnCurve(Point2d pos, DrawingCurve curve)
        {
            var pt = FindClosePointOnCurve(pos, curve);
            // Accepts only points within a squared distance of 0.001, about 0.03 database units.
            if (pt.DistanceSquared > 0.001)
            {
                return null;
            }
            return pt;
        }
    }

    class GPoint2dOnCurve
    {
        /// <summary>
        /// Closest point found on the curve's approximation, in sheet coordinates.
        /// </summary>
        public readonly GPoint2d Point;
        public readonly DrawingCurve Curve;
        /// <summary>
        /// Squared distance from the query position to Point; used both as a threshold and as a
        /// sort key.
        /// </summary>
        public readonly double DistanceSquared;

        public GPoint2dOnCurve(GPoint2d pt, DrawingCurve curve, double dSq)
        {
            this.Point = pt;
            this.Curve = curve;
            this.DistanceSquared = dSq;
        }

        public GeometryIntent CreateGeometryIntent(Sheet sheet, InventorServerObject app)
        {
            // Builds the sheet attachment on Curve at Point, which is what a leader node needs for
            // AttachedEntity.
            return sheet.CreateGeometryIntent(Curve, app.TransientGeometry.CreatePoint2d(Point.X, Point.Y));
        }
    }

    // Used internally by ReconnectBalloonToNearPoint
    class LeaderNodeWithOldPos
    {
        public readonly LeaderNode LeaderNode;
        private Point2d OldPosition;

        public LeaderNodeWithOldPos(LeaderNode leaderNode)
        {
            LeaderNode = leaderNode;
            // Snapshot taken at construction; Move reports the difference between the current
            // position and this snapshot.
            OldPosition = leaderNode.Position;
        }

        public GVector2d Move
        {
            get
            {
                return new GVector2d(
                    LeaderNode.Position.X - OldPosition.X,
                    LeaderNode.Position.Y - OldPosition.Y);
            }
        }
    }

    class BalloonWithNearPoint
    {
        public readonly Balloon Balloon;
        public readonly GPoint2dOnCurve NearPoint;

        public BalloonWithNearPoint(Balloon balloon, GPoint2dOnCurve nearPoint)
        {
            this.Balloon = balloon;
            this.NearPoint = nearPoint;
        }

        public double DistanceSquared
        {
            get
            {
                return NearPoint.DistanceSquared;
            }
        }

        public static int Compare(BalloonWithNearPoint a, BalloonWithNearPoint b)
        {
            // Compares signs instead of casting the difference, so small fractional differences
            // still order correctly.
            double diffDistSq = a.DistanceSquared - b.DistanceSquared;
            if (diffDistSq > 0.0)
            {
                return 1;
            }
            if (diffDistSq < 0.0)
            {
                return -1;
            }
            return 0;
        }
    }

    class ComponentBalloonEligibility
    {
        /// <summary>
        /// Component definitions that must not receive a balloon: those already ballooned in the
        /// view, those named for exclusion and those attached during this run. Matching is by
        /// definition, so every occurrence of a listed definition is excluded.
        /// </summary>
        private List<ComponentDefinition> m_balloonedCompoDefs = new List<ComponentDefinition>();
        /// <summary>
        /// When not empty, only these occurrences may receive a balloon.
        /// </summary>
        private List<ComponentOccurrence> m_componentsToBeBallooned = new List<ComponentOccurrence>();

        internal void AlreadyBallooned(Balloons balloons, DrawingView view)
        {
            foreach (Balloon balloon in balloons)
            {
                // Only attached balloons of the given view count as already ballooned.
                if (balloon.Attached && balloon.ParentView == view)
                {
                    List<ComponentDefinition> compoDefs = BalloonUtil.GetComponentDefinitions(balloon);
                    if (compoDefs != null && compoDefs.Count > 0)
                    {
                        m_balloonedCompoDefs.AddRange(compoDefs);
                    }
                }
            }
        }

        internal void AddAlreadyBallooned(DrawingCurve curve)
        {
            ComponentOccurrence compOcc = BalloonUtil.GetCurveComponent(curve);
            if (compOcc == null)
            {
                return;
            }
            // Curves with no component occurrence add nothing.
            m_balloonedCompoDefs.Add(compOcc.Definition);
        }

        internal void DoNotAttachTo(List<string> doNotAttachToComponentNames, AssemblyDocument assemDoc)
        {
            foreach (string compName in doNotAttachToComponentNames)
            {
                ComponentOccurrence compOcc = AssemblyUtil.FindOccurrence(assemDoc, compName);
                if (compOcc != null)
                {
                    m_balloonedCompoDefs.Add(compOcc.Definition);
                }
            }
        }

        internal void AttachTo(List<string> attachToComponentNames, AssemblyDocument assemDoc)
        {
            foreach (string compName in attachToComponentNames)
            {
                ComponentOccurrence compOcc = AssemblyUtil.FindOccurrence(assemDoc, compName);
                if (compOcc != null)
                {
                    m_componentsToBeBallooned.Add(compOcc);
                }
            }
        }

        internal bool BalloonWanted(DrawingCurve curve)
        {
            ComponentOccurrence compOcc = BalloonUtil.GetCurveComponent(curve);
            if (compOcc == null)
            {
                return false;
            }

            // Without exclusions or an include list, any curve that belongs to a component
            // qualifies.
            if (m_balloonedCompoDefs.Count == 0 && m_componentsToBeBallooned.Count == 0)
            {
                return true;
            }

            return BalloonWanted(compOcc);
        }

        internal bool BalloonWanted(ComponentOccurrence compOcc)
        {
            if (compOcc == null)
            {
                return false;
            }
            if (m_balloonedCompoDefs.Contains(compOcc.Definition))
            {
                return false;
            }
            // The include list matches occurrences, not definitions, so another occurrence of the
            // same part does not qualify.
            if (m_componentsToBeBallooned.Count > 0 && !m_componentsToBeBallooned.Contains(compOcc))
            {
                return false;
            }

            return true;
        }
    }

    static class DrawingUtil
    {
        public static GBox2d SheetRangeBox(Sheet sheet)
        {
            // A border's range box is used so placement stays inside the border; without a border
            // the box runs from the origin to the sheet width and height.
            if (sheet.Border != null)
            {
                return new GBox2d(sheet.Border.RangeBox);
            }

            GPoint2d min = new GPoint2d(0, 0);
            GPoint2d max = new GPoint2d(sheet.Width, sheet.Height);
            return new GBox2d(min, max);
        }

        public static bool IsModelView(DrawingView view)
        {
            // The type is compared as an integer so it can also match the two raw values listed
            // below.
            int t = (int)view.ViewType;
            switch (t)
            {
             case (int)DrawingViewTypeEnum.kStandardDrawingViewType:
             case (int)DrawingViewTypeEnum.kProjectedDrawingViewType:
             case 10503:
             case 10504:
             return true;
            }
            return false;
        }

        public static GBox2d ViewRangeBox(DrawingView view)
        {
            // The box is built from the view's center and size, matching how GetMoveToCorner
            // measures view edges.
            return new GBox2d(view.Center, view.Width, view.Height);
        }
    }

    class HiddenLayerMover
    {
        private DrawingDocument m_drawingDoc;
        /// <summary>
        /// Layer names containing this 14-character text are treated as hidden layers.
        /// </summary>
        private const string HiddenLayerPrefix = "X iLogicHidden";

        public HiddenLayerMover(DrawingDocument doc)
        {
            m_drawingDoc = doc;
        }

        public void MoveBalloons(Sheet sheet)
        {
            // Runs over every balloon on the sheet, not only those of one view.
            foreach (Balloon balloon in sheet.Balloons)
            {
                if (balloon.Attached)
                {
                    // Attached balloons sitting on a hidden layer go back to the matching normal
                    // layer when it can be found.
                    if (!IsOkLayer(balloon.Layer))
                    {
                        Layer layer = GetOkLayer(balloon.Layer);
                        if (layer != null)
                        {
                            balloon.Layer = layer;
                        }
                    }
                }
                else
                {
                    // Unattached balloons on a normal layer go to a hidden counterpart, which is
                    // created when missing.
                    if (IsOkLayer(balloon.Layer))
                    {
                        Layer layer = GetHiddenLayer(balloon.Layer);
                        if (layer != null)
                        {
                            balloon.Layer = layer;
                        }
                    }
                }
            }
        }

        public static Layer CreateLayer(string layerName, Layer sourceLayer, bool visible)
        {
            // Copying keeps the source layer's properties under the new name; only visibility is
            // then set.
            Layer layer = sourceLayer.Copy(layerName) as Layer;
            layer.Visible = visible;
            return layer;
        }

        private static bool IsOkLayer(Layer layer)
        {
            // The prefix may appear anywhere in the name, not only at the start.
            return !layer.Name.Contains(HiddenLayerPrefix);
        }

        private Layer GetOkLayer(Layer layer)
        {
            string layerName = layer.Name;
            // The name must be at least 18 characters, so at least 3 characters remain after the
            // prefix and the following space.
            if (layerName.Length <= HiddenLayerPrefix.Length+3)
            {
                return null;
            }

            // Skips the prefix plus the space GetHiddenLayer inserted, then wraps the rest as "1:"
            // + rest + newline, the inverse of GetHiddenLayer for an internal name of that shape.
            string okLayerName = "1:" + layerName.Substring(HiddenLayerPrefix.Length+1) + "\n";
            return Layer(okLayerName, false);
        }

        private Layer GetHiddenLayer(Layer layer)
        {
            // The internal name is used here, while GetOkLayer reads the display name of the
            // hidden layer.
            string origName = layer.InternalName;
            if (origName.Length < 4)
            {
                return null;
            }
            // Drops the first two characters and the last one; for a 10-character internal name,
            // characters 2 through 8 (7 characters) follow the prefix and a space.
            string hiddenLayerName = HiddenLayerPrefix+" "+origName.Substring(2, origName.Length-3);
            Layer hiddenLayer = Layer(hiddenLayerName, false);
            if (hiddenLayer == null)
            {
                hiddenLayer = CreateLayer(hiddenLayerName, layer, false);
            }

            return hiddenLayer;
        }

        /// <summary>
        /// The drawing document's layer corresponding with the given name,
        /// or null if the drawing doesn't have such a layer.
        /// </summary>
        /// <param name="layerName">Name or internal name of the layer.</param>
        /// <param name="throwException">true = throw an exception if the layer
        /// does not exist; false = return null.</param>
        /// <returns>Layer corresponding with the given name</returns>
        public Layer Layer(string layerName, bool throwException)
        {
            // Without a document there is nothing to search, and null comes back even when
            // throwException is true.
            if (m_drawingDoc == null)
            {
                return null;
            }

            // The first layer in collection order that matches wins.
            foreach (Layer check in m_drawingDoc.StylesManager.Layers)
            {
                if (check.InternalName == layerName)
                {
                    return check;
                }
                if (check.Name == layerName)
                {
                    return check;
                }
                // Besides exact matches, a layer in use whose internal name starts with "1:" plus
                // the given text also counts.
                if (check.InUse && check.InternalName.StartsWith("1:" + layerName, StringComparison.Ordinal))
                {
                    return check;
                }
            }
            if (!throwException)
            {
                return null;
            }

            try
            {
                // When throwing is asked for, a last lookup by key is tried, and any failure
                // becomes an ArgumentException naming the layer.
                return m_drawingDoc.StylesManager.Layers[layerName];
            }
            catch
            {
                throw new ArgumentException(string.Format(
                    System.Globalization.CultureInfo.CurrentCulture,
                    ExceptionMsgs.DrawingLayerNotFound, layerName));
            }
        }
    }

    class MovablePartsList : IMovable
    {
        public readonly PartsList PartsList;

        public MovablePartsList(PartsList pList)
        {
            PartsList = pList;
        }

        public void TranslateBy(GVector2d vector, InventorServerObject app)
        {
            // A zero vector leaves the parts list untouched instead of writing the same position
            // back.
            if (vector.IsZero)
            {
                return;
            }

            Point2d pos = PartsList.Position;
            PartsList.Position = app.TransientGeometry.CreatePoint2d(pos.X + vector.X, pos.Y + vector.Y);
        }
    }

    class MovableHoleTable : IMovable
    {
        public readonly HoleTable HoleTable;

        public MovableHoleTable(HoleTable table)
        {
            HoleTable = table;
        }

        public void TranslateBy(GVector2d vector, InventorServerObject app)
        {
            Point2d pos = HoleTable.Position;
            Point2d newPos = app.TransientGeometry.CreatePoint2d(pos.X + vector.X, pos.Y + vector.Y);
            HoleTable.Position = newPos;
        }
    }

    class MovableRevisionTable : IMovable
    {
        public readonly RevisionTable RevisionTable;

        public MovableRevisionTable(RevisionTable table)
        {
            RevisionTable = table;
        }

        public void TranslateBy(GVector2d vector, InventorServerObject app)
        {
            Point2d pos = RevisionTable.Position;
            RevisionTable.Position = app.TransientGeometry.CreatePoint2d(pos.X + vector.X, pos.Y + vector.Y);
        }
    }

    class MovableCustomTable : IMovable
    {
        public readonly CustomTable CustomTable;

        public MovableCustomTable(CustomTable table)
        {
            CustomTable = table;
        }

        public void TranslateBy(GVector2d vector, InventorServerObject app)
        {
            Point2d pos = CustomTable.Position;
            CustomTable.Position = app.TransientGeometry.CreatePoint2d(pos.X + vector.X, pos.Y + vector.Y);
        }
    }

    class MovableDrawingView : IMovable
    {
        public readonly DrawingView DrawingView;

        public MovableDrawingView(DrawingView view)
        {
            DrawingView = view;
        }

        public void TranslateBy(GVector2d vector, InventorServerObject app)
        {
            Point2d pos = DrawingView.Position;
            DrawingView.Position = app.TransientGeometry.CreatePoint2d(pos.X + vector.X, pos.Y + vector.Y);
        }
    }

    class PromptedEntryTextBoxes
    {
        private List<PromptedEntryTextBox> m_indexedBoxes = new List<PromptedEntryTextBox>();

        internal PromptedEntryTextBoxes(TextBoxes textBoxes)
        {
            // Only the first prompt tag in each text box is examined, and only if a closing tag
            // follows it.
            foreach (TextBox textBox in textBoxes)
            {
                string txt = textBox.FormattedText;
                int start = txt.IndexOf("<Prompt ReadOnlyUniqueID='", StringComparison.Ordinal);
                if (start >= 0)
                {
                    if (txt.IndexOf("</Prompt>", start+10, StringComparison.Ordinal) > start)
                    {
                        // The id is the text between the first single quote after the tag start
                        // and the next quote. Example: for "<Prompt
                        // ReadOnlyUniqueID='42'>...</Prompt>" the quotes sit at 25 and 28, giving
                        // "42".
                        int startIndex = txt.IndexOf("'", start+1);
                        int endIndex = txt.IndexOf("'", startIndex+1);
                        if (endIndex > (startIndex+1))
                        {
                            string readOnlyId = txt.Substring(startIndex+1, endIndex-startIndex-1).Trim();
                            // Boxes whose id does not start with a numeric character are skipped;
                            // Convert.ToInt32 throws for text that is not a valid integer.
                            if (char.IsNumber(readOnlyId[0]))
                            {
                                int uniqueId = Convert.ToInt32(readOnlyId);
                                m_indexedBoxes.Add(new PromptedEntryTextBox(uniqueId, textBox));
                            }
                        }
                    }
                }
            }

            if (m_indexedBoxes.Count > 1)
            {
                // Sorted ascending by id, so callers see the boxes in id order.
                m_indexedBoxes.Sort(PromptedEntryTextBox.CompareByUniqueId);
            }
        }

        internal IEnumerable<PromptedEntryTextBox> PromptedEntryTextBoxList()
        {
            // The internal list itself is handed out, not a copy.
            return m_indexedBoxes;
        }
    }

    class PromptedEntryTextBox
    {
        internal readonly int UniqueId;
        internal readonly TextBox TextBox;

        internal PromptedEntryTextBox(int index_a, TextBox box_a)
        {
            UniqueId = index_a;
            TextBox = box_a;
        }

        /// <summary>
        /// Null entries sort before all others, and two nulls compare equal.
        /// </summary>
        internal static int CompareByUniqueId(PromptedEntryTextBox box_a, PromptedEntryTextBox box_b)
        {
            if (box_a == null)
            {
                if (box_b == null)
                {
                    return 0;
                }
                else
                {
                    return -1;
                }
            }
            if (box_b == null)
            {
                return 1;
            }

            return box_a.UniqueId.CompareTo(box_b.UniqueId);
        }
    }
}
