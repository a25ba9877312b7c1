/*
 * Holds the annotation objects drawn over a container and drives their painting, selection,
 * z-order, clipboard copy and paste, grouping, and mouse-driven move, resize and creation.
 * PaintObjects walks the list in order, re-anchoring objects to changes in the paint or plot
 * rectangle and remembering both rectangles for the next pass. Mouse handling follows a fixed
 * sequence: UpdateDrag hit-tests on hover and fills HitObject and HitState, BeginDrag starts
 * capture from them, UpdateDrag then tracks moves with reversible outlines, and HandleMouseUp ends
 * the capture. The selection list, the hit fields and the drag fields are shared state across
 * these calls.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using System.Globalization;
using System.IO;
using System.Reflection;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation
{
    public class AnnotationList : AnnotationListBase, IPersistable
    {
        /// <summary>
        /// Type instantiated by CreateObject. While it is non-null, hovering shows a cross cursor,
        /// and a cancelled drag deletes the selection rather than restoring it.
        /// </summary>
        internal Type ObjectType;
        /// <summary>
        /// Fill colour given to newly created objects. SetPaletteColor updates it together with the
        /// selection.
        /// </summary>
        internal Color ObjectColor;
        internal Color BorderColor;
        /// <summary>
        /// Selection handles are drawn only when this is set and the pass is not offscreen.
        /// </summary>
        internal bool UIEnabled;
        /// <summary>
        /// DragOrigin is the mouse point where the capture started; every drag size is measured
        /// from it. LastPoint is the most recent tracked point, used to skip repeated moves.
        /// </summary>
        internal Point DragOrigin;
        internal Point LastPoint;
        /// <summary>
        /// Hit flags from the last hover hit test, later amended by BeginDrag. The low four bits
        /// index the cursors table.
        /// </summary>
        internal HitFlag HitState;
        internal AnnotationObject HitObject;
        /// <summary>
        /// Union of the bounds of objects painted in the last pass. It is reset at each pass and
        /// only grows when the paint rectangle is non-empty.
        /// </summary>
        private Rectangle sbounds;
        private Cursor[] cursors;
        /// <summary>
        /// Selection bounds when the drag began, invalidated once the drag finishes.
        /// </summary>
        private Rectangle dragBounds;
        /// <summary>
        /// initCapture marks a drag in progress between BeginDrag and HandleMouseUp. hasDragged
        /// records whether any movement happened, which tells a click from a drag and whether an
        /// outline is on screen to erase.
        /// </summary>
        private bool hasDragged;
        private bool initCapture;
        /// <summary>
        /// Plot and paint rectangles from the last pass that drew selection; the plot rectangle is
        /// stored relative to the paint origin. They are also persisted by Serialize.
        /// </summary>
        private Rectangle previousPlot;
        private Rectangle previousPaint;
        private int _currentObjectIndex;
        internal SelectionList Selection;
        internal AnnotationObject ActiveObject;
        internal AttachMode AttachingMode;

        public AnnotationList(Annotations annotations)
            : base(annotations)
        {
            ObjectColor = Color.Transparent;
            BorderColor = Color.Black;
            ActiveObject = null;
            HitObject = null;
            initCapture = false;
            ObjectType = null;
            // Cursor table indexed by the low four bits of HitState in UpdateDrag.
            cursors = new Cursor[8]{
				Cursors.Arrow,
				Cursors.SizeAll,
				Cursors.SizeWE,
				Cursors.SizeNS,
				Cursors.SizeNWSE,
				Cursors.SizeNESW,
				Cursors.Cross,
				Cursors.IBeam};

            Selection = new SelectionList(annotations);
            sbounds = Rectangle.Empty;
            AttachingMode = AttachMode.Point;
            UIEnabled = false;
        }

        public AnnotationList()
            : this(null)
        {
        }

        /// <summary>
        /// Hides the base member and returns null when no Annotations owner is set, so callers need
        /// an owner before painting or dragging.
        /// </summary>
        new private IContainerX Container
        {
            get
            {
                return base.Annotations != null ? base.Annotations.Container : null;
            }
        }

        internal override Annotations Annotations
        {
            get
            {
                return base.Annotations;
            }
            // Keeps the selection pointed at the same owner as the list.
            set
            {
                base.Annotations = value;
                Selection.Annotations = value;
            }
        }

        /// <summary>
        /// Index of the object being painted, counting objects skipped by the PaintBefore filter.
        /// After a pass it equals Count - 1, or -1 for an empty list.
        /// </summary>
        public int CurrentObjectIndex
        {
            get
            {
                return _currentObjectIndex;
            }
        }

        /// <summary>
        /// Paints every object whose PaintBefore matches paintBefore, in list order, so later
        /// objects appear on top. Non-zero dpiX and dpiY give a target DPI that differs from the
        /// screen; rectangles are then scaled from screen DPI to that device DPI. Otherwise both
        /// DPIs come from g and scaling has nothing to change.
        /// </summary>
        internal void PaintObjects(IGraphicsEx g, Rectangle paintRect, bool offscreen, bool paintBefore, int dpiX, int dpiY)
        {
            int deviceDpiX = 0, deviceDpiY = 0, screenDpiX = 0, screenDpiY = 0;

            if (dpiX != 0 && dpiY != 0)
            {
                // Screen DPI is read from the container's own graphics, because g describes the
                // target device here.
                using (Graphics screen = Container.CreateGraphics())
                {
                    screenDpiX = (int)screen.DpiX;
                    screenDpiY = (int)screen.DpiY;
                }
                deviceDpiX = dpiX;
                deviceDpiY = dpiY;
            }
            else
            {
                screenDpiX = deviceDpiX = (int)g.Graphics.DpiX;
                screenDpiY = deviceDpiY = (int)g.Graphics.DpiY;
            }

            Point deviceDpi = new Point(deviceDpiX, deviceDpiY);
            Point screenDpi = new Point(screenDpiX, screenDpiY);

            sbounds = Rectangle.Empty;
            bool empty = paintRect.IsEmpty;
            Rectangle plotArea = Container.PlotArea;
            Region oldClip = g.Clip;
            Region plotRegion = new Region(plotArea);

            // previousPaint holds the rectangle from the previous pass; while it is still empty
            // (first pass) nothing counts as changed, so no object is re-anchored.
            bool paintChanged = !previousPaint.IsEmpty && !paintRect.Equals(previousPaint);
            bool plotChanged = !previousPaint.IsEmpty && !plotArea.Equals(previousPaint);

            Rectangle scaledPaint = paintRect;
            Rectangle scaledPlot = plotArea;
            Rectangle scaledOldPaint = previousPaint;
            Rectangle scaledOldPlot = previousPlot;
            AnnotationGeometry.ScaleRectangle(ref scaledPaint, screenDpi, deviceDpi);
            AnnotationGeometry.ScaleRectangle(ref scaledPlot, screenDpi, deviceDpi);
            AnnotationGeometry.ScaleRectangle(ref scaledOldPaint, screenDpi, deviceDpi);
            AnnotationGeometry.ScaleRectangle(ref scaledOldPlot, screenDpi, deviceDpi);

            // Starts at -1 so the first increment yields index 0.
            _currentObjectIndex = -1;
            foreach (AnnotationObject obj in this)
            {
                _currentObjectIndex++;
                if (obj.PaintBefore != paintBefore)
                    continue;

                bool plotOnly = obj.PlotAreaOnly;
                Rectangle clipRect, newArea, oldArea;
                // Plot-only objects are clipped to and anchored against the plot area; all others
                // use the paint rectangle.
                if (plotOnly)
                {
                    clipRect = plotArea;
                    newArea = scaledPlot;
                    // The plot rectangle is made relative to the paint origin, matching
                    // previousPlot, which stores the previous plot area with the same offset
                    // removed.
                    newArea.Offset(-scaledPaint.X, -scaledPaint.Y);
                    oldArea = scaledOldPlot;
                }
                else
                {
                    clipRect = paintRect;
                    newArea = scaledPaint;
                    oldArea = scaledOldPaint;
                }

                int savedLeft = 0, savedTop = 0;
                bool changed = plotOnly ? plotChanged : paintChanged;

                // Only unattached objects are re-anchored and shifted here; their coordinates are
                // stored relative to the paint area.
                if (obj.AttachModeValue == AttachMode.None)
                {
                    AnchorStyles anchor = obj.Anchor;

                    if (changed)
                    {
                        // With no anchor the object keeps its centre: if the area widens from 400
                        // to 500, Left grows by (500 - 400) / 2 = 50.
                        if (anchor == AnchorStyles.None)
                        {
                            obj.Top += (newArea.Height - oldArea.Height) / 2;
                            obj.Left += (newArea.Width - oldArea.Width) / 2;
                        }
                        else
                        {
                            // Anchored right only, the same widening moves Left by 100. Anchored
                            // left and right, the object stretches and Width grows by 100 instead.
                            if ((anchor & AnchorStyles.Right) != 0)
                            {
                                if ((anchor & AnchorStyles.Left) != 0)
                                    obj.Width += newArea.Width - oldArea.Width;
                                else
                                    obj.Left += newArea.Width - oldArea.Width;
                            }

                            if ((anchor & AnchorStyles.Bottom) != 0)
                            {
                                if ((anchor & AnchorStyles.Top) != 0)
                                    obj.Height += newArea.Height - oldArea.Height;
                                else
                                    obj.Top += newArea.Height - oldArea.Height;
                            }

                            // For the plot area, the origin can also move, so left and top anchors
                            // follow that shift.
                            if (plotOnly)
                            {
                                if ((anchor & AnchorStyles.Left) != 0)
                                    obj.Left += newArea.Left - oldArea.Left;

                                if ((anchor & AnchorStyles.Top) != 0)
                                    obj.Top += newArea.Top - oldArea.Top;
                            }
                        }
                    }

                    // The relative position is saved so the temporary offset by the paint origin
                    // can be undone after painting. The re-anchored values above persist.
                    savedLeft = obj.Left;
                    savedTop = obj.Top;
                    obj.Left += scaledPaint.Left;
                    obj.Top += scaledPaint.Top;
                }

                // TryScale reports whether it changed the object's bounds for the device DPI; if
                // so, ResetBounds restores them after painting.
                bool scaled = obj.TryScale(deviceDpi, screenDpi);

                // An empty paint rectangle means paint everything, with no clipping or bounds
                // accumulation.
                if (empty)
                    obj.Paint(g);
                else
                {
                    Rectangle bounds = obj.Bounds;
                    sbounds = Rectangle.Union(sbounds, bounds);

                    if (plotOnly)
                        g.Clip = plotRegion;

                    // Objects wholly outside their clip rectangle are skipped.
                    Rectangle visible = Rectangle.Intersect(clipRect, bounds);
                    if (!AnnotationGeometry.HasNoArea(visible))
                        obj.Paint(g);

                    if (plotOnly)
                        g.Clip = oldClip;
                }

                if (scaled)
                    obj.ResetBounds();

                if (obj.AttachModeValue == AttachMode.None)
                {
                    obj.Left = savedLeft;
                    obj.Top = savedTop;
                }
            }

            if (oldClip != null)
                oldClip.Dispose();
            plotRegion.Dispose();

            // The before-pass stops here, so selection handles and the stored rectangles are only
            // updated by the after-pass.
            if (paintBefore)
                return;

            if (UIEnabled && !offscreen)
            {
                foreach (AnnotationObject selected in Selection)
                {
                    // Handles are drawn after all objects so they stay above them.
                    if (empty)
                        selected.DrawSelection(g);
                    else if (!AnnotationGeometry.HasNoArea(Rectangle.Intersect(paintRect, selected.Bounds)))
                        selected.DrawSelection(g);
                }
            }

            // The plot rectangle is stored relative to the paint origin, the same frame plot-only
            // objects are compared in on the next pass.
            plotArea.Offset(-paintRect.X, -paintRect.Y);
            previousPlot = plotArea;
            previousPaint = paintRect;
        }

        /// <summary>
        /// Creates an instance of type through its parameterless constructor. It returns null when
        /// type is null or has no such constructor. The new object is added to the list before it
        /// is attached with AttachingMode, moved and sized by the arguments, and given the current
        /// fill and border colours.
        /// </summary>
        internal AnnotationObject CreateObject(Type type, int width, int height, int x, int y)
        {
            ConstructorInfo cinfo = null;
            AnnotationObject newAnnotation;

            if (type == null)
                return null;

            cinfo = type.GetConstructor(new Type[0]);
            if (cinfo == null)
                return null;

            newAnnotation = (AnnotationObject)cinfo.Invoke(BindingFlags.Default, null, new object[0], CultureInfo.CurrentCulture);
            if (newAnnotation == null)
                return null;

            Add(newAnnotation);
            newAnnotation.SetAttachment(AttachingMode, null);
            isDirty = true;
            newAnnotation.Move(width, height, true);
            newAnnotation.Resize(x, y, true, (HitFlag.Focus | HitFlag.Resize | HitFlag.Create));

            newAnnotation.Color = ObjectColor;
            newAnnotation.Border.Color = BorderColor;

            return newAnnotation;
        }

        internal bool HasMultipleSelection()
        {
            if (!HasSelection())
                return false;
            return Selection.Count > 1;
        }

        /// <summary>
        /// Editing applies only to exactly one selected object, and only if that object reports it
        /// can be resized.
        /// </summary>
        internal bool CanEditSelection()
        {
            if (!HasSelection() || HasMultipleSelection())
                return false;

            return Selection[0].CanResize();
        }

        /// <summary>
        /// The repaint argument is not read; the call only deselects through the selection list.
        /// </summary>
        internal void ResetSelection(bool repaint)
        {
            Selection.DeselectAll();
        }

        internal Rectangle GetSelectionBounds()
        {
            return Selection.GetBounds();
        }

        internal bool HasSelection()
        {
            return Selection.Count != 0;
        }

        internal void ClearActiveObject()
        {
            SelectObject(null, false, false);
        }

        internal void SetActiveObject(AnnotationObject obj)
        {
            if (ActiveObject != null)
                ActiveObject.OnSelectedChanged(false);

            ActiveObject = obj;

            if (ActiveObject != null)
                ActiveObject.OnSelectedChanged(true);
        }

        internal void SetSelectionSize(int x, int y, bool finish)
        {
            isDirty = true;
            Selection.Move(x, y, finish, true);
        }

        /// <summary>
        /// Returns false with no selection. A hit object that is about to be removed is forgotten
        /// first, so a later BeginDrag cannot act on it. Each selected object is then removed from
        /// the list and the selection is emptied.
        /// </summary>
        internal bool DeleteSelection()
        {
            if (!HasSelection())
                return false;

            isDirty = true;

            if (HitObject != null && HitObject.IsSelected())
            {
                HitState = HitFlag.NoHit;
                HitObject = null;
            }

            ResetSelection(true);

            foreach (AnnotationObject curObj in Selection)
            {
                Remove(curObj);
            }

            Selection.Clear();
            return true;
        }

        internal void SetSelectionSizeWithFlags(int x, int y, bool finish, HitFlag flags)
        {
            isDirty = true;
            Selection.Resize(x, y, finish, flags);
        }

        /// <summary>
        /// Needs at least two selected objects. They are collected in list order, so their relative
        /// stacking is kept inside the group. DeleteSelection removes them from the list, and the
        /// group is added at the end, on top, and becomes the only selection.
        /// </summary>
        internal void GroupSelection()
        {
            if (!HasMultipleSelection())
                return;

            isDirty = true;

            AnnotationGroup selGroup = new AnnotationGroup();

            foreach (AnnotationObject curObj in this)
            {
                if (curObj.IsSelected())
                    selGroup.AddObject(curObj);
            }

            selGroup.RecalcBounds();
            DeleteSelection();
            Add(selGroup);

            SelectObject(selGroup, false, false);
        }

        internal void UngroupSelection()
        {
            if (!CanEditSelection())
                return;

            isDirty = true;

            ResetSelection(true);
            // CanEditSelection has ensured exactly one selected object, and only a group answers
            // it.
            AnnotationGroup selGroup = (AnnotationGroup)Selection[0];
            ClearActiveObject();

            // The group's items become the selection, the group is taken out of the list, and
            // ReplaceWithSelection adds the items back to the list at the end, marked selected.
            foreach (AnnotationObject curObj in selGroup.Items)
            {
                Selection.Add(curObj);
            }

            List.Remove(selGroup);
            ResetSelection(true);
            ReplaceWithSelection(true);
            ResetSelection(true);
        }

        /// <summary>
        /// Moves the selected objects to the end of the list, which paints them last and hit-tests
        /// them first. Other objects keep their relative order: A, B, C, D with B selected becomes
        /// A, C, D, B.
        /// </summary>
        internal void SortObjectsAscending()
        {
            ArrayList others = new ArrayList(Count);

            foreach (AnnotationObject curObj in List)
            {
                if (!Selection.Contains(curObj))
                    others.Add(curObj);
            }

            List.Clear();

            foreach (object curObj in others)
            {
                List.Add(curObj);
            }

            foreach (object curObj in Selection)
            {
                List.Add(curObj);
            }

            ResetSelection(false);
        }

        /// <summary>
        /// Moves the selected objects to the front, below all others: A, B, C, D with C selected
        /// becomes C, A, B, D.
        /// </summary>
        internal void SortObjectsDescending()
        {
            ArrayList others = new ArrayList(Count);

            foreach (AnnotationObject curObj in List)
            {
                if (!Selection.Contains(curObj))
                    others.Add(curObj);
            }

            List.Clear();

            foreach (object curObj in Selection)
            {
                List.Add(curObj);
            }

            foreach (object curObj in others)
            {
                List.Add(curObj);
            }

            ResetSelection(false);
        }

        /// <summary>
        /// index selects from the container's palette. A fill colour also becomes the default fill
        /// for new objects; otherwise it becomes the default border colour. Either way it is
        /// applied to every selected object.
        /// </summary>
        internal void SetPaletteColor(int index, bool fill)
        {
            isDirty = true;

            Color color = Container.GetPaletteColors()[index];

            if (fill)
            {
                ObjectColor = color;
                Selection.SetAttribute(StdAttr.Color, 0, color);
            }
            else
            {
                BorderColor = color;
                Selection.SetAttribute(StdAttr.BorderColor, 0, color);
            }

            ResetSelection(true);
        }

        /// <summary>
        /// Handles of selected objects win over object bodies, so a handle overlapping another
        /// object can still be grabbed. Both loops scan from the end of the list, so the topmost
        /// object is found first. If nothing is hit, null is returned and flags holds the last test
        /// result.
        /// </summary>
        internal AnnotationObject HitTestHandlesFirst(Point pt, ref HitFlag flags)
        {
            AnnotationObject anno;

            for (int pos = Selection.Count - 1; pos >= 0; pos--)
            {
                anno = Selection[pos];
                flags = anno.HitTestHandles(pt);
                if (flags > HitFlag.NoHit)
                    return anno;
            }

            for (int pos = Count - 1; pos >= 0; pos--)
            {
                anno = this[pos];
                flags = anno.HitTest(pt);
                if (flags > HitFlag.NoHit)
                    return anno;
            }

            return null;
        }

        /// <summary>
        /// Serializes the selection into a memory stream with the container's binary writer and
        /// places it on the clipboard. Clipboard failures are ignored.
        /// </summary>
        internal void CopySelection()
        {
            Stream writer = new MemoryStream();
            IPersistBase bw;
            bw = Container.CreateBinaryWriter(writer);
            bw.Serialize("Selection", Selection, null, ObjFlags.Collection);

            try {
                Clipboard.SetDataObject(new ClipboardAnnotation(writer), false);
            } catch {}
        }

        /// <summary>
        /// Missing or foreign clipboard data, or a failing clipboard, leaves everything unchanged.
        /// On success the deserialized list replaces the selection and gets the current owner. Each
        /// object is added to the list, offset by 10 in each direction, and marked selected.
        /// </summary>
        internal void PasteSelection()
        {
            object dropped = null;
            ClipboardAnnotation ido = null;

            try
            {
                dropped = Clipboard.GetDataObject().GetData(typeof(ClipboardAnnotation));
            }
            catch
            {
                return;
            }

            ido = dropped as ClipboardAnnotation;
            if (ido == null)
                return;

            IPersistBase pread;
            pread = Container.CreateBinaryReader(ido.GetStream());

            ClearActiveObject();

            Selection = (SelectionList)pread.Serialize("Selection", Selection, null, ObjFlags.Collection);
            Selection.Annotations = base.Annotations;

            foreach (AnnotationObject curObj in Selection)
            {
                Add(curObj);
                curObj.Move(10, 10, true);
                curObj.SetSelected(true);
            }
        }

        /// <summary>
        /// Returns false only when obj is already selected and keepSelection is set, meaning
        /// nothing changed. With multiSelect, an already selected object is toggled off. Without
        /// multiSelect, every other object is deselected first. A null obj simply clears the
        /// selection.
        /// </summary>
        internal bool SelectObject(AnnotationObject obj, bool multiSelect, bool keepSelection)
        {
            AnnotationObject hot;
            bool isSelected;

            if (obj != null)
            {
                hot = obj;
                isSelected = hot.IsSelected();
            }
            else
            {
                hot = null;
                isSelected = false;
            }

            if (isSelected && keepSelection)
                return false;

            // Any other object stops being active.
            if (obj != ActiveObject)
                SetActiveObject(null);

            if (isSelected && !keepSelection && multiSelect)
            {
                if (Selection.Contains(obj))
                    Selection.Remove(obj);

                hot.SetSelected(false);
                return true;
            }

            if (!multiSelect)
            {
                foreach (AnnotationObject curObj in Selection)
                {
                    curObj.SetSelected(false);
                }
                Selection.Clear();
            }

            if (hot != null)
            {
                Selection.Add(hot);
                hot.SetSelected(true);
            }

            return true;
        }

        /// <summary>
        /// Adds every selected object to the list, marking it selected when select is set.
        /// </summary>
        internal void ReplaceWithSelection(bool select)
        {
            isDirty = true;

            foreach (AnnotationObject curObj in Selection)
            {
                if (select)
                    curObj.SetSelected(true);

                Add(curObj);
            }
        }

        /// <summary>
        /// Starts a capture for the object found by the last hover test. If a Select click lands on
        /// an already selected object, SelectObject returns false and the Select flag is cleared.
        /// When no drag follows, HandleMouseUp then calls SelectObject without keepSelection, which
        /// toggles that object off under multi-select or reduces the selection to it otherwise.
        /// </summary>
        internal bool BeginDrag(Point pt, bool multiSelect)
        {
            if (HitObject == null)
                return false;

            if ((HitState & HitFlag.Select) == HitFlag.Select)
            {
                if (!SelectObject(HitObject, multiSelect, true))
                    HitState &= ~HitFlag.Select;
            }

            // Activation replaces dragging: the object becomes active and no capture begins.
            if ((HitState & HitFlag.Activate) == HitFlag.Activate)
            {
                SetActiveObject(HitObject);
                return true;
            }

            if (multiSelect)
                HitState |= HitFlag.Multi;

            initCapture = true;
            hasDragged = false;
            DragOrigin = LastPoint = pt;
            dragBounds = GetSelectionBounds();
            return true;
        }

        /// <summary>
        /// During a capture, moves or resizes the selection to follow pt, drawing XOR outlines.
        /// Without a capture it only updates the cursor and, outside creation mode, the hover hit
        /// state.
        /// </summary>
        internal bool UpdateDrag(Point pt, bool constrain)
        {
            Size size = Size.Empty;
            Control window = (Control)Container.Window;

            if (initCapture)
            {
                window.Cursor = cursors[(int)HitState & 15];

                // A focused, locked hit keeps the capture but ignores movement.
                if ((HitState & (HitFlag.Focus | HitFlag.Lock)) == (HitFlag.Focus | HitFlag.Lock))
                    return true;

                if (pt.X == LastPoint.X && pt.Y == LastPoint.Y)
                    return true;

                using (GraphicsEx g = new GraphicsEx(Container.CreateGraphics()))
                {
                    // Drawing the reversible outline again erases the one drawn at the previous
                    // point, so only the current outline stays on screen.
                    if (hasDragged)
                        Selection.DrawReversibleOutlines(g);

                    ComputeDragSize(ref size, pt, HitState, constrain);

                    // Move changes are applied with finish false while dragging; HandleMouseUp
                    // applies the final one.
                    if ((HitState & HitFlag.Move) == HitFlag.Move)
                        SetSelectionSize(size.Width, size.Height, false);
                    else
                        SetSelectionSizeWithFlags(size.Width, size.Height, false, HitState);

                    Selection.DrawReversibleOutlines(g);
                }

                hasDragged = true;
                LastPoint = pt;
                return true;
            }

            if (ObjectType != null)
            {
                window.Cursor = Cursors.Cross;
                return true;
            }

            AnnotationObject hit;
            // Hover testing stores its result, since BeginDrag acts on HitObject and HitState.
            HitObject = hit = HitTestHandlesFirst(pt, ref HitState);
            if (hit == null)
            {
                window.Cursor = Cursors.Arrow;
                return false;
            }

            window.Cursor = cursors[(int)HitState & 15];
            return true;
        }

        /// <summary>
        /// Completes a capture exactly as a non-cancelled mouse-up does.
        /// </summary>
        internal bool StartDrag(Point pt, bool constrain)
        {
            return HandleMouseUp(pt, constrain, false);
        }

        /// <summary>
        /// Returns false when no capture is active, or when the hit flags ask to keep capturing. A
        /// press without movement becomes a selection click.
        /// </summary>
        internal bool HandleMouseUp(Point pt, bool constrain, bool cancel)
        {
            if (!initCapture)
                return false;

            if ((HitState & HitFlag.Capture) == HitFlag.Capture)
                return false;

            initCapture = false;

            if (!hasDragged)
            {
                SelectObject(HitObject, (HitState & HitFlag.Multi) == HitFlag.Multi, (HitState & HitFlag.Select) == HitFlag.Select);
                return true;
            }

            // A cancel erases the outline. Outside creation mode a final zero offset puts the
            // selection back where it was; in creation mode the object being created is deleted.
            if (cancel)
            {
                using (GraphicsEx g = new GraphicsEx(Container.CreateGraphics()))
                {
                    Selection.DrawReversibleOutlines(g);
                }

                if (ObjectType == null)
                    SetSelectionSize(0, 0, true);
                else
                    DeleteSelection();

                return true;
            }

            Size size = new Size(0, 0);
            ComputeDragSize(ref size, pt, HitState, constrain);

            if ((HitState & HitFlag.Move) == HitFlag.Move)
                SetSelectionSize(size.Width, size.Height, true);
            else
                SetSelectionSizeWithFlags(size.Width, size.Height, true, HitState);

            ResetSelection(false);
            // Repaints the area the selection occupied when the drag began.
            Container.Invalidate(dragBounds);
            return true;
        }

        /// <summary>
        /// Size is pt minus DragOrigin. When constrained, the larger axis wins. A move zeroes the
        /// other axis, giving a purely horizontal or vertical motion. A resize copies the signed
        /// larger value into the other axis. From origin (10,10) to (40,20), the raw size (30,10)
        /// becomes (30,0) for a move and (30,30) for a resize. The test reads HitState rather than
        /// captureFlags.
        /// </summary>
        internal void ComputeDragSize(ref Size size, Point pt, HitFlag captureFlags, bool constrain)
        {
            int w, h;

            size.Width = pt.X - DragOrigin.X;
            size.Height = pt.Y - DragOrigin.Y;

            if (!constrain)
                return;

            w = Math.Abs(size.Width);
            h = Math.Abs(size.Height);

            if (w > h)
            {
                if ((HitState & HitFlag.Move) == 0)
                    size.Height = size.Width;
                else
                    size.Height = 0;
            }
            else
            {
                if ((HitState & HitFlag.Move) == 0)
                    size.Width = size.Height;
                else
                    size.Width = 0;
            }
        }

        /// <summary>
        /// One method both saves and loads the stored rectangles, so after loading, the next paint
        /// pass can re-anchor objects against the saved layout.
        /// </summary>
        void IPersistable.Serialize(bool saving, IPersistBase st)
        {
            AnnotationGeometry.SerializeBounds(saving, st, "Paint", ref previousPaint);
            AnnotationGeometry.SerializeBounds(saving, st, "Draw", ref previousPlot);
        }

        protected override void OnClear()
        {
            base.OnClear();
        }
    }
}
