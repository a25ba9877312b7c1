using System;
using System.ComponentModel;
using System.Text;
using System.Drawing;
using System.Windows.Forms;
using System.Resources;
using System.Globalization;
using System.Security;

namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// The annotation behavior extension adds a user interactive layer for creating, modifying and deleting annotation objects.
	/// </summary>
	[
	ToolboxItem(false),
	DefaultProperty("Chart"),
	Designer(typeof(DravoTec.WinForms.Internal.LinkedExtensionDesigner))
	]
	public class Annotations 
		: System.ComponentModel.Component, DravoTec.WinForms.Internal.IExtensionX, DravoTec.WinForms.Internal.IPaintX, DravoTec.WinForms.Internal.IPersistable, DravoTec.WinForms.Internal.IMouseX, DravoTec.WinForms.Internal.IKeyboardX, IDisposable, DravoTec.WinForms.Internal.ILinkedExtension
	{
		#region fields
		AnnotationList list = null;
		AnnotationToolbar toolbar = null;
		ResourceSet resourceSet = null;
		Chart chart = null;

		event MouseEventHandler mouseUp = null;
		event MouseEventHandler mouseMove = null;
		event MouseEventHandler mouseDown = null;
		event AnnotationEventHandler objectCreated = null;
		event System.EventHandler selectionChanged = null;
		event System.EventHandler selectionDeleted = null;
		event AnnotationEventHandler click = null;
		event AnnotationCommandEventHandler internalCommand = null;
		event AnnotationCommandEventHandler userCommand = null;
		#endregion fields

		#region structors

		/// <summary>
		/// Create an instance.
		/// </summary>
		public Annotations() 
		{			
			list = new AnnotationList(this);
			toolbar = new AnnotationToolbar(this);
		}

		/// <summary>
		/// Release unmanaged code objects.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Annotations are disposed before both lists are cleared, because once cleared they
			// can no longer be reached for disposal.
			if (disposing)
			{
				foreach (IDisposable d in list) 
				{
					d.Dispose();
				}
				list.Clear();
				list.Selection.Clear();
				if (resourceSet != null) 
				{
					resourceSet.Dispose();
				}
				if (toolbar != null) 
				{
					toolbar.Release();
					toolbar = null;
				}
				chart = null;
			}
		}
		#endregion

		#region IPersitable

		void DravoTec.WinForms.Internal.IPersistable.Serialize(bool saving, DravoTec.WinForms.Internal.IPersistBase p)
		{
			int Build = 0;
			int callerVersion = p.FileVersion;

			// Bit 2 of the persist flags suppresses the "_Build" entry; when it is suppressed,
			// Build stays 0 and that is the file version used for the nested entries below.
			if (((int)p.Flags & 2) == 0) 
			{
				p.Serialize("_Build", ref Build, Build);
			}
			// The caller's file version is swapped for this extension's build number while its own
			// entries are read or written, and restored before returning, so the caller's reader
			// never sees this value.
			p.FileVersion = Build;
			FileContents contents = (FileContents)p.FileContents;
			// The annotation list itself is only persisted when the contents mask carries bit 512;
			// colors, the UI flag and toolbar state are persisted either way.
			if (((int)contents & 512) != 0) 
			{
				// On load this replaces the list instance, so any reference to the old list held
				// elsewhere stops tracking this extension.
				list = (AnnotationList)p.Serialize("List", list, null, DravoTec.WinForms.Internal.ObjFlags.Collection | DravoTec.WinForms.Internal.ObjFlags.ItemType | DravoTec.WinForms.Internal.ObjFlags.External);
			}
			p.Serialize("DefaultFillColor", ref list.ObjectColor);
			p.Serialize("DefaultBorderColor", ref list.BorderColor);
			p.Serialize("Enabled", ref list.UIEnabled, false);
			toolbar.SerializeToolBar(saving, p);
			// Restoring the caller's version must come after every nested Serialize call,
			// including the toolbar's, or those calls would run under the caller's version.
			p.FileVersion = callerVersion;
			// A freshly loaded list does not yet point back to this extension; the back reference
			// is set only on load, after the list has been replaced.
			if (!saving) 
			{
				list.Annotations = this;
			}
		}
		#endregion IPersitable

		internal string GetCurrentIndexText() 
		{
			return string.Format(CultureInfo.InvariantCulture, "{0}", list.CurrentObjectIndex);
		}

		#region IExtensionX

		bool DravoTec.WinForms.Internal.IExtensionX.Attach(DravoTec.WinForms.Internal.IContainerX o)
		{
			if (o == null) 
			{
				// A null container means the extension is being detached; the toolbar is unhooked
				// before the chart reference is dropped.
				toolbar.DetachFromContainer();
			}
			else 
			{
				toolbar.AttachToContainer(o);
			}
			// The cast yields null for a container that is not a Chart, and Container then returns
			// null as well.
			chart = o as Chart;
			// Every annotation, including any loaded before attaching, is pointed back at this
			// extension.
			foreach (AnnotationObject annotation in list) 
			{
				annotation.SetOwner(this);
			}
			// The result is true only when detaching.
			return o == null;
		}

		DravoTec.WinForms.Internal.ExtensionInfo DravoTec.WinForms.Internal.IExtensionX.ExtensionInfo 
		{
			get 
			{
				DravoTec.WinForms.Internal.ExtensionInfo o = new DravoTec.WinForms.Internal.ExtensionInfo();
				o.Name = "Annotation";
				o.Version = (short)0;
				return o;
			}
		}

		bool DravoTec.WinForms.Internal.IExtensionX.InitializeCommands(CommandCollection commands)
		{
			// No toolbar commands are added without a chart or while the UI is disabled; in every
			// case false is returned.
			if (chart == null) 
			{
				return false;
			}
			if (!list.UIEnabled) 
			{
				return false;
			}
			toolbar.AddToolBarCommand(commands);
			return false;
		}

		DravoTec.WinForms.Internal.IUIObject DravoTec.WinForms.Internal.IExtensionX.GetUIObjectFromString(string[] tokens)
		{
			// Only single-token paths resolve; a non-numeric token makes int.Parse throw, and an
			// out-of-range index is passed straight to the list indexer.
			if (tokens.Length != 1) 
			{
				return null;
			}
			int index = int.Parse(tokens[0]);
			return this.List[index];
		}
		#endregion IExtensionX

		#region IPaintX
		bool DravoTec.WinForms.Internal.IPaintX.PaintBackground(DravoTec.WinForms.Internal.IGraphicsEx gx, Rectangle rcClient, bool offscreen, int dpiX, int dpiY)
		{
			return false;
		}

		bool DravoTec.WinForms.Internal.IPaintX.PaintBefore(DravoTec.WinForms.Internal.IGraphicsEx gx, Rectangle rcClient, bool offscreen, int dpiX, int dpiY)
		{
			// Objects are painted in two passes, once before and once after the chart body, and
			// the boolean tells the list which pass it is.
			list.PaintObjects (gx, rcClient, offscreen, true, dpiX, dpiY);
			return false;
		}

		bool DravoTec.WinForms.Internal.IPaintX.PaintAfter(DravoTec.WinForms.Internal.IGraphicsEx gx, Rectangle rcClient, bool offscreen, int dpiX, int dpiY)
		{
			list.PaintObjects (gx, rcClient, offscreen, false, dpiX, dpiY);
			return false;
		}

		bool DravoTec.WinForms.Internal.IPaintX.PaintRecalc(DravoTec.WinForms.Internal.IGraphicsEx gx, Rectangle rc, bool bFirstTime)
		{
			return false;
		}
		#endregion IPaintX

		#region IMouseX
		bool DravoTec.WinForms.Internal.IMouseX.MouseDown(MouseEventArgs e)
		{
			// With the UI disabled, a left press can still follow a hyperlink on the annotation
			// under the pointer, and nothing else is handled.
			if (!list.UIEnabled) 
			{
				if (e.Button == MouseButtons.Left) 
				{
					return Edit_HyperlinkDetection(HitTest(e.X, e.Y), false);
				}
				return false;
			}
			// Subscribers see the press before any selection or creation logic runs.
			OnMouseDown(e);
			Keys keyData = Control.ModifierKeys;
			bool bCaptured = false;
			// A double click with the left button ends a pending capture or follows a link; with
			// the right button it only reports whether something is hit.
			if (e.Clicks > 1) 
			{
				if (e.Button == MouseButtons.Left) 
				{
					bCaptured = ReleaseCapture(e.X, e.Y, keyData);
				}
				else if (e.Button == MouseButtons.Right) 
				{
					bCaptured = HasSelection(e.X, e.Y, keyData);
				}
			}
			else 
			{
				if (e.Button == MouseButtons.Left) 
				{
					bCaptured = HandleLeftPress(e.X, e.Y, keyData);
				}
				else if (e.Button == MouseButtons.Right) 
				{
					bCaptured = SelectObjectAt(e.X, e.Y, keyData);
				}
			}
			return bCaptured;
		}

		bool DravoTec.WinForms.Internal.IMouseX.MouseUp(MouseEventArgs e)
		{
			Keys keyData = Control.ModifierKeys;
			if (!list.UIEnabled) 
			{
				return false;
			}
			bool bCaptured = false;
			OnMouseUp(e);
			if (e.Button == MouseButtons.Left) 
			{
				// Releasing the left button completes a drag or creation; releasing the right
				// button opens the context menu.
				bCaptured = FinishObjectCreation(e.X, e.Y, keyData);
			}
			else if (e.Button == MouseButtons.Right) 
			{
				bCaptured = StartModify(e.X, e.Y, keyData);
			}
			return bCaptured;
		}

		bool DravoTec.WinForms.Internal.IMouseX.MouseMove(MouseEventArgs e)
		{
			AnnotationObject annotation = HitTest(e.X, e.Y);
			// Annotations that can neither be moved nor resized behave as in disabled mode: only
			// hyperlink detection runs, and a hit shows the hand cursor.
			if (!list.UIEnabled || ((annotation != null) && !annotation.AllowModify && !annotation.AllowMove)) 
			{
				if (!Edit_HyperlinkDetection(annotation, true)) 
				{
					return false;
				}
				ChangeCursor();
				return true;
			}
			OnMouseMove(e);
			Keys keyData = Control.ModifierKeys;
			// Holding Shift is passed on to the drag update, which decides how the move is
			// constrained.
			if (!this.List.UpdateDrag(new Point(e.X, e.Y), (keyData & Keys.Shift) == Keys.Shift)) 
			{
				return false;
			}
			return true;
		}

		void ChangeCursor()
		{
			// Setting the cursor can throw a SecurityException under partial trust; the cursor is
			// then left unchanged.
			try 
			{
				((Control)Container.Window).Cursor = System.Windows.Forms.Cursors.Hand;
			}
			catch (SecurityException)
			{
			}
		}

		#endregion IMouseX

		#region mouse
		internal bool HandleLeftPress(int x, int y, Keys keyData)
		{
			Point point = Point.Empty;
			AnnotationObject annotation = null;
			point = new Point(x, y);

			// While a capture is pending, a press only refreshes the hit state and restarts the
			// drag from this point; no new object is created.
			if (List.HitObject != null && (List.HitState & HitFlag.Capture) == HitFlag.Capture) 
			{
				List.HitObject.HitTest(x, y);
				List.DragOrigin = List.LastPoint = point;
				return true;
			}

			// When a new-object type is set, the press starts creating an object with zero size at
			// the pointer.
			annotation = List.CreateObject(List.ObjectType, x, y, 0, 0);
			if (annotation != null) 
			{
				List.HitObject = annotation;
				// The fixed hit-state bits are combined with the new object's own hit result, so
				// the follow-up drag sizes the new shape.
				List.HitState = (HitFlag)2662;
				List.HitState |= List.HitObject.HitTest(x, y);
			}
			else 
			{
				AnnotationObject hit = List.HitObject;
				// Check if this annotation object is used as a hyperlink.
				if (hit != null && !hit.AllowModify && !hit.AllowMove && Edit_HyperlinkDetection(hit, false)) 
				{
					return true;
				}
			}

			// Plain Shift (keyData == Keys.Shift) adds to the selection; any other modifier
			// combination is treated as no Shift.
			if (List.BeginDrag(point, keyData == Keys.Shift)) 
			{
				return true;
			}
			// A press that starts no drag clears the selection, unless Shift is held, so
			// Shift-clicks on empty space keep the current selection.
			if ((keyData & Keys.Shift) != Keys.Shift) 
			{
				List.ClearActiveObject();
				OnSelectionChanged(EventArgs.Empty);
				toolbar.UpdateCommandStates();
			}
			return false;
		}

		internal bool FinishObjectCreation(int x, int y, Keys keyData)
		{
			Point point = new Point(x, y);
			// When no drag was in progress there is nothing to finish and no events are raised.
			if (!List.StartDrag(point, keyData == Keys.Shift)) 
			{
				return false;
			}
			// ObjectCreated is raised only when a type was pending; the type is then reset, so
			// each created object needs the type to be set again.
			if (List.ObjectType != null) 
			{
				OnObjectCreated(new AnnotationEventArgs(List.HitObject));
			}
			OnSelectionChanged(EventArgs.Empty);
			List.ObjectType = null;
			toolbar.UpdateCommandStates();
			return true;
		}

		internal bool SelectObjectAt(int x, int y, Keys keyData)
		{
			if (List.HitObject == null) 
			{
				return false;
			}
			// A right press selects an object only when its hit state permits modification.
			if ((List.HitState & HitFlag.Modify) != HitFlag.Modify) 
			{
				return false;
			}
			List.SelectObject(List.HitObject, (keyData & Keys.Shift) == Keys.Shift, true);
			OnSelectionChanged(EventArgs.Empty);
			return true;
		}

		internal bool StartModify(int x, int y, Keys keyData)
		{
			Point point = Point.Empty;
			if (List.HitObject == null) 
			{
				return false;
			}
			if ((List.HitState & HitFlag.Modify) == 0) 
			{
				return false;
			}
			point.X = x;
			point.Y = y;

			toolbar.ShowContextMenu(point, AnnotationMode.Selection);
			toolbar.UpdateCommandStates();
			return true;
		}

		internal bool ReleaseCapture(int x, int y, Keys keyData)
		{
			// The capture bit is cleared before finishing, so the second click of a double click
			// ends the creation only once.
			if ((List.HitState & HitFlag.Capture) == HitFlag.Capture)
			{
				List.HitState &= ~HitFlag.Capture;
				FinishObjectCreation(x, y, keyData);
				return true;
			}
			// returns true if the link has been navigated
			return Edit_HyperlinkDetection(List.HitObject, false);
		}

		internal bool HasSelection(int x, int y, Keys keyData) 
		{
			if (List.HitObject != null) 
			{
				return true;
			}
			return false;
		}

		bool Edit_HyperlinkDetection(AnnotationObject annotation, bool oneMoreTry)
		{
			if (annotation != null) 
			{
				Link l = annotation.Link;
				// A link counts only when it exists and is not empty; navigation is delegated to
				// the container together with the retry flag.
				if (l != null && !((DravoTec.WinForms.Internal.ILink)l).IsEmpty) 
				{
					Container.NavigateToHyperlink(l, oneMoreTry);
					return true;
				}
			}
			return false;
		}

		#endregion mouse

		#region IKeyboardX
		
		bool DravoTec.WinForms.Internal.IKeyboardX.KeyDown(KeyEventArgs e)
		{
			Keys keyData = e.KeyData;
			Keys keyCode = e.KeyCode;
			bool bControl = false;
			Point point = Point.Empty;

			if (!list.UIEnabled) 
			{
				return false;
			}

			// Ctrl is read from KeyData, which includes the modifiers, while the switch uses
			// KeyCode, which excludes them.
			if ((keyData & Keys.Control) != 0) 
			{
				bControl = true;
			}

			switch(keyCode)
			{
				case Keys.Insert:
					Control control = Container.Window as Control;
					point = control.PointToClient(Control.MousePosition);
					AnnotationObject newObject;
					// Insert creates an object of the pending type at the mouse position with a
					// fixed size of 50 by 50, and selects it alone.
					if ((newObject = List.CreateObject(List.ObjectType, point.X, point.Y, 50, 50)) != null) 
					{
						OnObjectCreated(new AnnotationEventArgs(newObject));
						List.SelectObject(newObject, false, false);
						OnSelectionChanged(EventArgs.Empty);
						toolbar.UpdateCommandStates();
					}
					// Insert is reported as handled even when no object was created.
					return true;

				case Keys.Escape:
					// Escape ends any drag in progress through the mouse-up path using a dummy
					// point at the origin.
					point.Y = point.X = 0;
					if (List.HandleMouseUp(point, false, true)) 
					{
						return true;
					}
					return false;
					
				case Keys.Delete:
					if (List.DeleteSelection()) 
					{
						OnSelectionDeleted(EventArgs.Empty);
						toolbar.UpdateCommandStates();
						return true;
					}
					return false;

				case Keys.C: // copy annotations
					if (bControl) 
					{
						List.CopySelection();
					}
					// Copy, cut and paste always return false, so other handlers still receive the
					// key.
					return false;

				case Keys.X: // cut annotations
					if (bControl) 
					{
						List.CopySelection();
						// Cut raises SelectionDeleted even when nothing was selected, because the
						// result of DeleteSelection is ignored here.
						List.DeleteSelection();
						OnSelectionDeleted(EventArgs.Empty);
					}
					return false;

				case Keys.V: // paste annotation
					if (bControl)
					{
						List.PasteSelection();
					}
					return false;
			}
			return false;
		}		

		bool DravoTec.WinForms.Internal.IKeyboardX.KeyUp(KeyEventArgs e)
		{
			return false;
		}
		
		bool DravoTec.WinForms.Internal.IKeyboardX.SetFocus(bool bSet)
		{
			return false;
		}
		#endregion


		#region utility
		internal static string GetQualifiedResourceName(string name) 
		{
			// The resource base name is this type's namespace plus the given name, for example
			// namespace + ".Strings".
			return typeof(Annotations).Namespace + "." + name;
		}

		internal static ResourceManager CreateResourceManager(string name, System.Type usingResourceSet)
		{
			return new ResourceManager(GetQualifiedResourceName(name), typeof(Annotations).Assembly, usingResourceSet);
		}

		internal ResourceSet LoadResourceSet(string name, System.Type usingResourceSet) 
		{
			ResourceManager rm = CreateResourceManager(name, usingResourceSet);
			// The current UI culture is used, with parent-culture fallback allowed, so a missing
			// culture falls back to neutral resources.
			return rm.GetResourceSet(CultureInfo.CurrentUICulture, true, true);
		}

		internal void EnsureResourceSet() 
		{
			if (resourceSet == null) 
			{
				// The string table is loaded lazily on first use and kept until disposal.
				resourceSet = LoadResourceSet("Strings", null);
			}
		}

		internal string GetResourceString(string name) 
		{
			if (resourceSet == null) 
			{
				EnsureResourceSet();
			}
			return resourceSet.GetString(name);
		}
		#endregion

		#region properties

		internal DravoTec.WinForms.Internal.IContainerX Container
		{
			get
			{
				return chart;
			}
		}

		/// <summary>
		/// Only Click subscribers count; the other events are ignored by this check.
		/// </summary>
		internal bool HasEvent
		{
			get
			{
				return click != null;
			}
		}

		/// <summary>
		/// Gets or sets the current chart for this extension.
		/// </summary>
		[Browsable(false)]
		public Chart Chart
		{
			get 
			{
				return chart;
			}
			set 
			{
				// The chart field is not set here; adding or removing the extension triggers
				// Attach, which updates the field.
				if (chart != value) 
				{
					if (chart != null) 
					{
						chart.Extensions.Remove(this);
					}
					if (value != null) 
					{
						value.Extensions.Add(this);
					}
				}
			}
		}
		#endregion

		#region interactive layer
		/// <summary>
		/// Gets or sets the new object type.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Type NewObjectType
		{
			set 
			{
				List.ObjectType = value;
				// Changing any default that the toolbar reflects refreshes the toolbar's command
				// states.
				toolbar.UpdateCommandStates();
			}
			get 
			{
				return List.ObjectType;
			}
		}
		#endregion

		#region AnnotationList
		/// <summary>
		/// Gets the annotations list.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AnnotationList List 
		{
			get 
			{
				return list;
			}
		}
		#endregion

		#region selection
		/// <summary>
		/// Gets all the annotation objects currently selected.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AnnotationListBase SelectionList 
		{
			get 
			{
				return list.Selection;
			}
		}
		#endregion

		#region properties
		/// <summary>
		/// Gets or sets if the interface for the Annotation extension is enabled.
		/// </summary>
		[DefaultValue(false)]
		public bool EnableUI 
		{
			get 
			{
				return list.UIEnabled;
			}
			set 
			{
				// EnableUI is stored in the list's UIEnabled flag, and that flag gates every mouse
				// and keyboard handler.
				list.UIEnabled = value;
				toolbar.UpdateCommandStates();
			}
		}

		/// <summary>
		/// The toolbar associated with Annotations extension.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ToolBar ToolBar 
		{
			get 
			{
				return toolbar.ToolBarControl();
			}
		}

		/// <summary>
		/// Gets the internal command collection.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CommandCollection Commands
		{
			get 
			{
				return toolbar.CommandItems();
			}
		}

		/// <summary>
		/// Gets or sets the default fill color.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Color DefaultFillColor 
		{
			set 
			{
				list.ObjectColor = value;
				toolbar.UpdateCommandStates();
			}
			get 
			{
				return list.ObjectColor;
			}
		}

		/// <summary>
		/// Gets or sets the default border color.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Color DefaultBorderColor 
		{
			set 
			{
				list.BorderColor = value;
				toolbar.UpdateCommandStates();
			}
			get 
			{
				return list.BorderColor;
			}
		}

		/// <summary>
		/// Gets or sets if the user has changed the input regardless of the changed property.
		/// </summary>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool IsDirty 
		{
			set 
			{
				List.isDirty = value;
			}
			get 
			{
				return List.isDirty;
			}
		}
		#endregion

		#region object ops
		/// <summary>
		/// Determines if an annotation object exists at the specified location.
		/// </summary>
		/// <param name="x">The x-coordinate of the point to evaluate.</param>
		/// <param name="y">The y-coordinate of the point to evaluate.</param>
		/// <returns>The annotation object hit or null is no hit was detected.</returns>
		[BrowsableAttribute(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AnnotationObject HitTest(int x, int y)
		{
			HitFlag flags = HitFlag.NoHit;
			// The hit flags computed by the list are discarded; only the object hit, or null when
			// nothing is hit, is returned.
			return List.HitTestHandlesFirst(new Point(x, y), ref flags);
		}
		#endregion

		#region events

		/// <summary>
		/// Occurs when the mouse button is pressed while the mouse pointer is over the annotation extension.
		/// </summary>
		public event 
			MouseEventHandler MouseDown 
		{
			add 
			{
				// Subscriptions take a lock on this instance, so handlers can be added and removed
				// from any thread.
				lock(this)
				{
					mouseDown += value;
				}
			}
			remove 
			{
				lock(this)
				{
					mouseDown -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when the mouse button is released while the mouse pointer is over the annotation extension.
		/// </summary>
		public event 
			MouseEventHandler MouseUp 
		{
			add 
			{
				lock(this)
				{
					mouseUp += value;
				}
			}
			remove 
			{
				lock(this)
				{
					mouseUp -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when the mouse pointer is moved over the annotation extension.
		/// </summary>
		public event 
			MouseEventHandler MouseMove 
		{
			add 
			{
				lock(this)
				{
					mouseMove += value;
				}
			}
			remove 
			{
				lock(this)
				{
					mouseMove -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when the user has finished creating or modifying an annotation object.
		/// </summary>
		public event 
			AnnotationEventHandler ObjectCreated 
		{
			add
			{
				lock(this)
				{
					objectCreated += value;
				}
			}
			remove 
			{
				lock(this)
				{
					objectCreated -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when a new annotation object is selected.
		/// </summary>
		public event 
			System.EventHandler SelectionChanged 
		{
			add
			{
				lock(this)
				{
					selectionChanged += value;
				}
			}
			remove 
			{
				lock(this)
				{
					selectionChanged -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when the user deletes annotation objects.
		/// </summary>
		public event 
			System.EventHandler SelectionDeleted 
		{
			add
			{
				lock(this)
				{
					selectionDeleted += value;
				}
			}
			remove 
			{
				lock(this)
				{
					selectionDeleted -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when an annotation is clicked.
		/// </summary>
		event 
			AnnotationEventHandler Click 
		{
			add
			{
				lock(this)
				{
					click += value;
				}
			}
			remove 
			{
				lock(this)
				{
					click -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when one of the internal buttons is pressed.
		/// </summary>
		public event 
			AnnotationCommandEventHandler InternalCommand 
		{
			add
			{
				lock(this)
				{
					internalCommand += value;
				}
			}
			remove 
			{
				lock(this)
				{
					internalCommand -= value;
				}
			}
		}

		/// <summary>
		/// Occurs when one of the user defined buttons is pressed.
		/// </summary>
		public event 
			AnnotationCommandEventHandler UserCommand 
		{
			add
			{
				lock(this)
				{
					userCommand += value;
				}
			}
			remove 
			{
				lock(this)
				{
					userCommand -= value;
				}
			}
		}
		#endregion events

		#region event dispatchers
		/// <summary>
		/// Raises the MouseDown event.
		/// </summary>
		/// <param name="e">A MouseEventArgs that contains the event data.</param>
		protected internal virtual void OnMouseDown(MouseEventArgs e) 
		{
			if (mouseDown != null) 
			{
				mouseDown(this, e);
			}
		}

		/// <summary>
		/// Raises the MouseUp event.
		/// </summary>
		/// <param name="e">A MouseEventArgs that contains the event data.</param>
		protected internal virtual void OnMouseUp(MouseEventArgs e) 
		{
			if (mouseUp != null) 
			{
				mouseUp(this, e);
			}
		}

		/// <summary>
		/// Raises the MouseMove event.
		/// </summary>
		/// <param name="e">A MouseEventArgs that contains the event data.</param>
		protected internal virtual void OnMouseMove(MouseEventArgs e) 
		{
			if (mouseMove != null) 
			{
				mouseMove(this, e);
			}
		}

		/// <summary>
		/// Raises the ObjectCreated event.
		/// </summary>
		/// <param name="e">A AnnotationEventArgs that contains the event data.</param>
		protected internal virtual void OnObjectCreated(AnnotationEventArgs e) 
		{
			if (objectCreated != null) 
			{
				objectCreated(this, e);
			}
		}

		/// <summary>
		/// Raises the SelectionChanged event.
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected internal virtual void OnSelectionChanged(EventArgs e) 
		{
			if (selectionChanged != null) 
			{
				selectionChanged(this, e);
			}
		}

		/// <summary>
		/// Raises the SelectionDeleted event.
		/// </summary>
		/// <param name="e">A EventArgs that contains the event data.</param>
		protected internal virtual void OnSelectionDeleted(EventArgs e) 
		{
			if (selectionDeleted != null) 
			{
				selectionDeleted(this, e);
			}
		}

		/// <summary>
		/// Raises the InternalCommand event.
		/// </summary>
		/// <param name="e">A AnnotationCommandEventArgs that contains the event data.</param>
		protected internal virtual void OnInternalCommand(AnnotationCommandEventArgs e)
		{
			if (internalCommand != null) 
			{
				internalCommand(this, e);
			}
		}

		/// <summary>
		/// Raises the UserCommand event.
		/// </summary>
		/// <param name="e">A AnnotationCommandEventArgs that contains the event data.</param>
		protected internal virtual void OnUserCommand(AnnotationCommandEventArgs e) 
		{
			if (userCommand != null) 
			{
				userCommand(this, e);
			}
		}

		/// <summary>
		/// Raises the Click event.
		/// </summary>
		/// <param name="e">A AnnotationEventArgs that contains the event data.</param>
		protected internal virtual void OnClick(AnnotationEventArgs e) 
		{
			if (click != null) 
			{
				click(this, e);
			}
		}
		#endregion event dispatchers
	}
}
