/*
 * Provides design-time drop-down editors for chart drawing properties: dash style, line width,
 * price series and data series. ExternalEditor.EditValue picks a picker control from the
 * property's type or name and seeds it through IFinancialEditor.TryEditValue. It then shows the
 * picker with the editor service's DropDownControl and reads the chosen value back through
 * IFinancialEditor.EditValue. The pickers share DropDownPickerBase, which fills the control with a
 * borderless list box and closes the drop-down when the selection changes. PaintValue also
 * previews line width and dash style in the property grid, using the edited DrawingFeature's line
 * colour or black.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms.Design;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using DravoTec.WinForms;
using DravoTec.WinForms.Components;
using DravoTec.WinForms.Financial;

namespace DravoTec.WinForms.Financial.Editors
{
	public class ExternalEditor : UITypeEditor
	{
		/// <summary>
		/// Fetched again from the provider on each EditValue call, so it refers to the current
		/// editing session.
		/// </summary>
		private IWindowsFormsEditorService editorService = null;
		/// <summary>
		/// String lookup passed to the series pickers to supply their item captions.
		/// </summary>
		private StringResources client;

		public ExternalEditor()
		{
			client = new StringResources();
			client.AddResourceManagerType("Commands", null);
		}

		private IFinancialEditor GetFinancialEditor(object obj)
		{
			return obj as IFinancialEditor; 
		}
		/// <summary>
		/// Returns value unchanged when the context, instance, provider or editor service is
		/// missing. The DashStyle enum maps to DashStylePicker, DrawSeries to PriceSeriesPicker,
		/// DataSeriesEditor to DataSeriesDropDown, and a non-enum property named LineWidth to
		/// LineWidthPicker.
		/// </summary>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			if (context != null)
			{
				if (context.Instance == null)
					return value;

				if (provider != null)
				{
					editorService = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
					if (editorService != null)
					{
						Type type;
						PropertyDescriptor p = context.PropertyDescriptor;
						type = p.PropertyType;
						System.Windows.Forms.Control control = null;
						string n = p.Name;
						if (type.IsEnum)
						{
							if (type == typeof(System.Drawing.Drawing2D.DashStyle))
								control = new DashStylePicker(GetColor(context));
							else if (type == typeof(DrawSeries))
								control = new PriceSeriesPicker(context, this.client);
							else if (type == typeof(DataSeriesEditor))
								control = new DataSeriesDropDown(context, this.client);
						}
						else if (n == "LineWidth")
							control = new LineWidthPicker(GetColor(context));

						// Properties matched by no picker keep the base editor's behaviour.
						if (control == null)
							return base.EditValue(context, provider, value);

						IFinancialEditor editor = GetFinancialEditor(control);
						if (editor == null)
							return base.EditValue(context, provider, value);

						// Must run before DropDownControl: it stores the service, hooks selection
						// changes so a click closes the drop-down, and preselects the current
						// value.
						editor.TryEditValue(context, editorService, value);
						
                        control.Height = 80;
						control.Visible = true;
						// DropDownControl blocks until the drop-down closes, so the read below
						// sees the user's choice.
						editorService.DropDownControl(control);
						object result = null;

						result = editor.EditValue(context, provider, value);
						
						value = result;
					}
				}
			}

			return value;
		}

		/// <summary>
		/// Matches EditValue, which returns early when there is no instance.
		/// </summary>
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			if (context != null)
				if (context.Instance != null)
					return UITypeEditorEditStyle.DropDown;

			return base.GetEditStyle(context);
		}

		/// <summary>
		/// Only LineWidth properties and DashStyle-typed properties get a painted swatch;
		/// PaintValue relies on that to cast e.Value.
		/// </summary>
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			PropertyDescriptor p = context.PropertyDescriptor;

			if (p.Name == "LineWidth")
				return true;

			if (p.PropertyType == typeof(DashStyle))
				return true;
			
			return base.GetPaintValueSupported (context); 
		}

		public override void  PaintValue(System.Drawing.Design.PaintValueEventArgs e)
		{
			Pen p; 

			base.PaintValue (e); 
			// Clears the swatch so the preview line is drawn on a flat background.
			e.Graphics.FillRectangle(System.Drawing.SystemBrushes.Control, e.Bounds);

			if (e.Context.PropertyDescriptor.Name == "LineWidth")
			{
				// The pen is one pixel wider than the value and capped at the box height minus 4.
				// For example, value 3 in a 16-pixel box gives 4, and value 20 gives 12.
				int val = (int)e.Value + 1;
				if (val > (e.Bounds.Height - 4))
					val = e.Bounds.Height - 4;
				p = BuildPen(val, DashStyle.Solid, e.Context); 
			}
			else
				p = BuildPen(2, (DashStyle)e.Value, e.Context); 
			// Vertical midpoint of the box; the line is inset 2 pixels from each side.
			int y = (e.Bounds.Y + e.Bounds.Bottom) / 2; 
			e.Graphics.DrawLine(p, e.Bounds.X + 2, y, e.Bounds.Right - 2, y);
			p.Dispose();
		}

		/// <summary>
		/// Returns Color.Empty when the instance is not a DrawingFeature. BuildPen and the pickers
		/// treat that as "use black".
		/// </summary>
		private Color GetColor( ITypeDescriptorContext context)
		{
			DrawingFeature cf = context.Instance as DrawingFeature; 
			if (cf == null)
				return Color.Empty; 
			return cf.Line.Color; 
		}
		private Pen BuildPen(int width, DashStyle ds, ITypeDescriptorContext context)
		{
			Color color = GetColor(context); 
			if (color.IsEmpty)
				color = Color.Black; 
			Pen p = new Pen(color, width);
			p.DashStyle = ds;
			return p;
		}
	}


	/// <summary>
	/// Shared base for the pickers: a control filled by a list box whose selection change closes
	/// the drop-down through editorService.
	/// </summary>
	internal class DropDownPickerBase : System.Windows.Forms.Control
	{
		/// <summary>
		/// Selection highlight at alpha 64, so rows stay visible beneath it; released when the list
		/// box is disposed.
		/// </summary>
		private Brush hb;
		protected ListBox objList;
		protected IWindowsFormsEditorService editorService = null;
		protected System.Drawing.Color lineColor;

		public DropDownPickerBase()
		{
			hb = new SolidBrush(Color.FromArgb(64, SystemColors.Highlight.R,
				SystemColors.Highlight.G, SystemColors.Highlight.B));

			objList = new ListBox();
			SetListBox(objList, false); 
			// Ties releasing hb to the list box's disposal.
			objList.Disposed += new EventHandler(Dispose);
			lineColor = Color.Black;
		}

		private void SetListBox(ListBox lb, bool sorted)
		{
			lb.Visible = true;
			lb.Dock = DockStyle.Fill;
			lb.IntegralHeight = false;
			lb.BorderStyle = BorderStyle.None;
			lb.Sorted = sorted;
			objList.Parent = this;
		}
		protected void SetListBoxValues(ListBox lb, Type type)
		{
			// Adds the values in Enum.GetValues order, so each row index is the value's position
			// in that order.
			Array enumValues = Enum.GetValues(type);
			int k = 0;
			foreach (object value in enumValues)
			{
				lb.Items.Add(value); k++;
			}
		}
		protected void SetListBoxValues(ListBox lb, int from, int to)
		{
			// Both ends inclusive: 1 to 6 gives six rows.
			for (int i = from; i <= to; i++ )
				lb.Items.Add(i);
		}
		internal Pen BuildPen(int width, DashStyle ds)
		{
			Pen p = new Pen(lineColor, width);
			p.DashStyle = ds;
			return p;
		}
		internal void Item_DrawItem(Object sender, DrawItemEventArgs e)
		{
			// A disabled list gets the Control brush, a selected row gets hb, and any other row
			// gets the Window brush.
			e.Graphics.FillRectangle((((Control)sender).Enabled)? ((e.State & DrawItemState.Selected) != 0) ? hb : 
				System.Drawing.SystemBrushes.Window : System.Drawing.SystemBrushes.Control, e.Bounds);
		}
		/// <summary>
		/// Closing the drop-down here ends the wait in ExternalEditor.EditValue.
		/// </summary>
		protected void EventsHandler(System.Object sender, System.EventArgs e)
		{
			if (editorService != null)
				editorService.CloseDropDown();
		}
		private void Dispose(System.Object sender, System.EventArgs e)
		{
			if (hb != null)
				hb.Dispose();
		}
	}

	internal class DashStylePicker : DropDownPickerBase, IFinancialEditor
	{
		public DashStylePicker(Color lc)
		{
			if (!lc.IsEmpty)
				this.lineColor = lc;
			SetListBoxValues(objList, typeof(DashStyle));
			objList.DrawMode = DrawMode.OwnerDrawFixed;
			objList.DrawItem += new DrawItemEventHandler(this.Item_DrawDashItem);
		}

		bool IFinancialEditor.TryEditValue(ITypeDescriptorContext context, IWindowsFormsEditorService service, Object value)
		{
			this.editorService = service;
			objList.SelectedIndexChanged += new EventHandler(EventsHandler);
			// The enum's numeric value is used as the row index and is applied only when that row
			// exists. For example, DashStyle.Dash (1) selects row 1.
			switch((int)value)
			{
				case 0:
				default:
					if (objList.Items.Count > (int)value)
						objList.SelectedIndex = (int)value;
					break;
			}

			return true;
		}


		object IFinancialEditor.EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value)
		{
			// Converts the row index straight back to DashStyle, which relies on the rows matching
			// the numeric values.
			return (DashStyle)objList.SelectedIndex;
		}

		protected void Item_DrawDashItem(Object sender, DrawItemEventArgs e)
		{
			base.Item_DrawItem(sender, e);
			// e.Index doubles as the dash style of the row being drawn.
			Pen p = BuildPen(2, (DashStyle)e.Index);
			int y = (e.Bounds.Y + e.Bounds.Bottom)/2; 
			e.Graphics.DrawLine(p, e.Bounds.X + 2, y, e.Bounds.Right - 2, y);
			p.Dispose();
		}
	}
	/// <summary>
	/// Rows hold widths 1 to 6, so row index = width - 1.
	/// </summary>
	internal class LineWidthPicker : DropDownPickerBase, IFinancialEditor
	{
		public LineWidthPicker(Color lc)
		{
			if (!lc.IsEmpty)
				this.lineColor = lc;
			SetListBoxValues(objList, 1, 6);
			objList.DrawMode = DrawMode.OwnerDrawFixed;
			objList.DrawItem += new DrawItemEventHandler(this.Item_DrawLineItem);
		}

		bool IFinancialEditor.TryEditValue(ITypeDescriptorContext context, IWindowsFormsEditorService service, Object value)
		{
			this.editorService = service;
			objList.SelectedIndexChanged += new EventHandler(EventsHandler);
			switch((int)value)
			{
				case 0:
				default:
					// Width 3 selects row 2; a width of 7 or more leaves the selection unchanged.
					if (objList.Items.Count > (int)value - 1)
						objList.SelectedIndex = (int)value - 1;
					break;
			}
			return true;
		}


		object IFinancialEditor.EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value)
		{
			// Inverse of the seeding: row 2 gives width 3.
			return objList.SelectedIndex + 1;
		}

		protected void Item_DrawLineItem(Object sender, DrawItemEventArgs e)
		{
			base.Item_DrawItem(sender, e);
			// The preview pen is as wide as the width the row stands for.
			Pen p = BuildPen(e.Index + 1, DashStyle.Solid);
			int y = (e.Bounds.Y + e.Bounds.Bottom)/2; 
			e.Graphics.DrawLine(p, e.Bounds.X + 2, y, e.Bounds.Right - 2, y);
			p.Dispose();
		}
	}


	/// <summary>
	/// Custom and Close rows are always listed, while Low, Open and High appear only when the chart
	/// has that data. Row indexes therefore shift with what is present.
	/// </summary>
	internal class PriceSeriesPicker : DropDownPickerBase, IFinancialEditor
	{
		/// <summary>
		/// Flags in the fixed order Custom, Low, Open, Close, High, recording which rows were
		/// added; used to translate between rows and DrawSeries.
		/// </summary>
		bool[] allowed = new bool[5];
		public PriceSeriesPicker(ITypeDescriptorContext context, StringResources client)
		{
			DrawingFeature f = context.Instance as DrawingFeature;

			objList.Items.Add(client.GetString("CustomPrice"));
			allowed[0] = true;
			// Expects the instance to be a DrawingFeature attached to an analytical with an owner
			// chart.
			if (f.AttachedAnalytical.OwnerChart.DataBindingSettings.HasLowSeriesData)
			{
				objList.Items.Add(client.GetString("LowPrice"));
				allowed[1] = true;
			}
			if (f.AttachedAnalytical.OwnerChart.DataBindingSettings.HasOpenSeriesData)
			{
				objList.Items.Add(client.GetString("OpenPrice"));
				allowed[2] = true;
			}
			objList.Items.Add(client.GetString("ClosePrice"));
			allowed[3] = true;
			if (f.AttachedAnalytical.OwnerChart.DataBindingSettings.HasHighSeriesData)
			{
				objList.Items.Add(client.GetString("HighPrice"));
				allowed[4] = true;
			}
		}

		bool IFinancialEditor.TryEditValue(ITypeDescriptorContext context, IWindowsFormsEditorService service, Object value)
		{
			this.editorService = service;
			objList.SelectedIndexChanged += new EventHandler(EventsHandler);

			// The row for Close depends on the optional rows above it. With both Low and Open it
			// is row 3, with only Low row 2, and with neither row 1.
			switch ((DrawSeries)value)
			{
				case DrawSeries.LowPrice:
					objList.SelectedIndex = 1;
					break;
				case DrawSeries.OpenPrice:
					objList.SelectedIndex = 2;
					break;
				case DrawSeries.ClosePrice:
					if (allowed[1] && allowed[2])
						objList.SelectedIndex = 3;
					else if (allowed[1] && !allowed[2])
						objList.SelectedIndex = 2;
					else if (!allowed[1] && !allowed[2])
						objList.SelectedIndex = 1;
					break;
				case DrawSeries.HighPrice:
					if (allowed[2])
						objList.SelectedIndex = 4;
					else
						objList.SelectedIndex = 3;
					break;
				case DrawSeries.CustomPrice:
					objList.SelectedIndex = 0;
					break;
			}

			return true; 
		}


		object IFinancialEditor.EditValue(ITypeDescriptorContext context, IServiceProvider provider, Object value)
		{
			DrawSeries newValue = DrawSeries.CustomPrice;
			// Undoes the shifting. For example, with Low present and Open absent the rows are
			// Custom, Low, Close, High, so row 2 yields ClosePrice and row 3 yields HighPrice.
			switch (objList.SelectedIndex)
			{
				case 4:
					newValue = DrawSeries.HighPrice;
					break;
				case 3:
					if (allowed[2])
						newValue = DrawSeries.ClosePrice;
					else
						newValue = DrawSeries.HighPrice;
					break;
				case 2:
					if (allowed[2])
						newValue = DrawSeries.OpenPrice;
					else
						newValue = DrawSeries.ClosePrice;
					break;
				case 1:
					if (allowed[1])
						newValue = DrawSeries.LowPrice;
					else 
						newValue = DrawSeries.ClosePrice;
					break;
				case 0:
					newValue = DrawSeries.CustomPrice;
					break;
			}
			return newValue;
		}
	}
}
