/*
 * Holds the drawing tools placed on an analytical pane and ties each one to that pane's chart. Add
 * and Insert check attachment through CanAttach, store the item, then attach it to the
 * collection's Analytical. Removal and clearing go through CollectionBase hooks that detach items
 * first. The chart paints, hit-tests and flags items through the internal methods, which use the
 * price axis pane's bounding rectangle.
 */
namespace DravoTec.WinForms.Financial
{
    using System;
    using System.Drawing;
    using System.Drawing.Design;
    using System.ComponentModel;
    using DravoTec.WinForms.Internal;
    using DravoTec.WinForms.Designer;
    using DravoTec.WinForms;

    public class DrawingsCollection : BaseCollection, IPersistable
    {
        public DrawingsCollection()
        {
        }

        public DrawingsCollection(Analytical analytical)
            : base(analytical)
        {
        }

        #region IPersistable Members

        /// <summary>
        /// Empty, so nothing about the drawings is written or read through this interface.
        /// </summary>
        void IPersistable.Serialize(bool saving, DravoTec.WinForms.Internal.IPersistBase container)
        {
        }

        #endregion

        ///////////////////////////////////////
        public DrawingFeature this[int n]
        {
            get
            {
                return (DrawingFeature)base.List[n];
            }
        }
        ///////////////////////////////////////
        public void Add(DrawingFeature obj)
        {
            // CanAttach runs before the item is stored, so chart data is prepared first. The item
            // is attached, and the chart refreshed, only if the collection's Analytical was
            // attached.
            bool attached = CanAttach();
            base.List.Add(obj);
            if (attached)
            {
                obj.Attach(this.Analytical);
                // Refresh runs only when the drawing was attached to a chart.
                FinancialExtension.AttachedChart.Refresh();
            }
        }

        /// <summary>
        /// Maps the enum value to a new drawing and adds it through Add(DrawingFeature), so it is
        /// attached the same way. A value with no case returns null and adds nothing.
        /// </summary>
        public DrawingFeature Add(AnalyticalDrawing drawingID)
        {
            DrawingFeature o = null;
            switch (drawingID)
            {
                case AnalyticalDrawing.QuadrantLines:
                    o = new QuadrantLines();
                    break;

                case AnalyticalDrawing.MidpointTironeLevels:
                    o = new MidpointTironeLevels();
                    break;

                case AnalyticalDrawing.FibonacciArcs:
                    o = new FibonacciArcs();
                    break;

                case AnalyticalDrawing.GannFan:
                    o = new GannFan();
                    break;

                case AnalyticalDrawing.SpeedResistanceLines:
                    o = new SpeedResistanceLines();
                    break;

                case AnalyticalDrawing.TrendLine:
                    o = new TrendLine();
                    break;

                case AnalyticalDrawing.MeanTironeLevels:
                    o = new MeanTironeLevels();
                    break;

                case AnalyticalDrawing.FibonacciTimeZones:
                    o = new FibonacciTimeZones();
                    break;

                case AnalyticalDrawing.FibonacciRetracement:
                    o = new FibonacciRetracement();
                    break;

                case AnalyticalDrawing.FibonacciFan:
                    o = new FibonacciFan();
                    break;

                default:
                    break;
            }

            if (o != null)
            {
                Add(o);
            }
            return o;
        }

        public void Insert(int index, DrawingFeature obj)
        {
            // Attaches the same way as Add, but no chart refresh is triggered here.
            bool attached = CanAttach();
            base.List.Insert(index, obj);
            if (attached)
            {
                obj.Attach(this.Analytical);
            }
        }

        public void Remove(DrawingFeature obj)
        {
            base.List.Remove(obj);
        }

        public bool Contains(DrawingFeature obj)
        {
            return base.List.Contains(obj);
        }

        public void CopyTo(DrawingFeature[] array, int index)
        {
            base.List.CopyTo(array, index);
        }

        public int IndexOf(DrawingFeature obj)
        {
            return base.List.IndexOf(obj);
        }

        /// <summary>
        /// Scans in list order for the first item whose exact runtime type equals dt; subclasses
        /// don't match. It returns that item's Visible flag, with index set to its position. For
        /// example, with [TrendLine, GannFan] and dt GannFan, index is 1. With no match, index is
        /// -1 and the result is false.
        /// </summary>
        internal bool FindVisibleOfType(System.Type dt, ref int index)
        {
            DrawingFeature current;

            index = 0;
            foreach (object obj in this)
            {
                current = (DrawingFeature)obj;
                if (current.GetType() == dt)
                {
                    return current.Visible;
                }
                index++;
            }

            index = -1;
            return false;
        }

        /// <summary>
        /// CollectionBase calls this before the item leaves the inner list, so both Remove and
        /// RemoveAt detach it.
        /// </summary>
        override protected void OnRemove(int index, Object value)
        {
            ((DrawingFeature)value).Detach();
            base.OnRemove(index, value);
        }

        /// <summary>
        /// CollectionBase calls OnClear before emptying the list, so every item is still reachable
        /// here to be detached.
        /// </summary>
        override protected void OnClear()
        {
            foreach (DrawingFeature value in this)
                value.Detach();
            base.OnClear();
        }

        /// <summary>
        /// Adds items one at a time through Add, so each item is attached and the chart refreshed
        /// once per item; a null array throws.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void AddRange(DrawingFeature[] items)
        {
            int i;

            for (i = 0; i < items.Length; i++)
            {
                this.Add(items[i]);
            }
        }

        internal bool IsEmpty
        {
            get
            {
                return Count == 0;
            }
        }

        internal void PaintAll(IGraphicsEx graphics, Rectangle clipRect, bool detectCollisions, int detectCollisionsIndex, int cachedCollisionsCount)
        {
            Rectangle clip;
            Region oldClipRgn, paneClipRgn;

            // An empty collection returns here, before the graphics clip is touched.
            if (IsEmpty)
                return;

            // Drawings are limited to the price axis pane; this same rectangle is passed to each
            // Paint call.
            clip = this.Analytical.PriceAxis.Pane.BoundingRectangle;
            oldClipRgn = graphics.Clip;
            paneClipRgn = new Region(clip);
            // The pane region is intersected with the previous clip before it is set, as the
            // Clip getter hands back a copy.
            if (oldClipRgn != null)
                paneClipRgn.Intersect(oldClipRgn);
            graphics.Clip = paneClipRgn;

            foreach (DrawingFeature d in this)
            {
                if (!d.Visible)
                    continue;
                d.Paint(graphics, clip, detectCollisions, detectCollisionsIndex, cachedCollisionsCount);
            }

            graphics.Clip.Dispose();
            // Puts back the clip saved on entry, so later painting is not limited to the pane.
            graphics.Clip = oldClipRgn;
        }

        /// <summary>
        /// Flags every drawing, visible or not, for recalculation.
        /// </summary>
        internal void MarkForRecalc(Rectangle clipRect, bool full)
        {
            foreach (DrawingFeature d in this)
                d.NeedRecalc = true;
        }

        /// <summary>
        /// Returns the first visible drawing in list order that reports a hit within the pane
        /// rectangle, so earlier items win over later overlapping ones. Returns null when the
        /// collection is empty or nothing is hit.
        /// </summary>
        internal DrawingFeature HitTest(Point pt)
        {
            Rectangle clip;

            if (!IsEmpty)
            {
                clip = this.Analytical.PriceAxis.Pane.BoundingRectangle;
                foreach (DrawingFeature d in this)
                    if (d.Visible && d.IsHit(pt, clip))
                        return d;
            }
            return null;
        }

        internal void MarkDirty()
        {
            foreach (DrawingFeature d in this)
                d.IsDirty = true;
        }
    }
}
