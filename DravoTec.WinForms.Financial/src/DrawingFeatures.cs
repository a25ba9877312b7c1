using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Security.Permissions;

using DravoTec.WinForms;
using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	#region SignalDrawingFeature
	/// <summary>
	/// Define a base signal class.
	/// </summary>
	public abstract class SignalDrawingFeature : DrawingFeature
	{
		/// <summary>
		/// Signal lines (the reference or trend line drawn by a signal tool) default to dashed, so
		/// they stand apart from the solid level lines drawn with the regular pen.
		/// </summary>
		const DashStyle DefaultSignalLineStyle = DashStyle.Dash;

		internal DashStyle StoredLineStyle = DefaultSignalLineStyle;
		/// <summary>
		/// Constructs a default SignalDrawingFeature object.
		/// </summary>
		public SignalDrawingFeature()
			: base()
		{ }
		/// <summary>
		/// Constructs a SignalDrawingFeature object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to specified values.</remarks>
		public SignalDrawingFeature(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructs a SignalDrawingFeature object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to specified values.</remarks>
		public SignalDrawingFeature(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }

		/// <summary>
		/// The same call both reads and writes, depending on fWriting. The base state is handled
		/// first so the order of entries stays the same in both directions.
		/// </summary>
		internal override void SerializeState(bool fWriting, IPersistBase persistor)
		{
			base.SerializeState(fWriting, persistor);
			// The default is passed along with the current value so the persistor can tell when
			// the stored style equals the default.
			StoredLineStyle = (DashStyle)persistor.Serialize("SignalStyle", StoredLineStyle, DefaultSignalLineStyle);
		}

		/// <summary>
		/// Returns a copy of an internal pen to be used when drawing.
		/// </summary>
		protected internal System.Drawing.Pen CreateSignalPen(bool bDetect)
		{
			// Uses the signal style rather than Line.Style, so the signal line and the level lines
			// can be styled independently.
			return CreatePen(SignalLineStyle, bDetect);
		}
		/// <summary>
		/// Sets or gets the <see cref="System.Drawing.Drawing2D.DashStyle">DashStyle</see> for the line.
		/// </summary>
		[Editor("DravoTec.WinForms.Financial.Editors.ExternalEditor", typeof(UITypeEditor))]
		[DefaultValue(DefaultSignalLineStyle)]
		public DashStyle SignalLineStyle
		{
			get
			{
				return StoredLineStyle;
			}
			set
			{
				StoredLineStyle = value;
				// Repaints at once so that a change made from the property grid or the context
				// menu shows without further action.
				Refresh();
			}
		}
	} // class SignalDrawingFeature
	#endregion

	#region DrawingFeatureUI
	/// <summary>
	/// Bridges a DrawingFeature to the chart's context-menu machinery. m_Feature must be set
	/// through SetDrawingFeature before any IUIObject member is called, because every member reads
	/// it.
	/// </summary>
	internal class DrawingFeatureUI : IUIObject
	{
		DrawingFeature m_Feature;
		Analytical analytical;

		public DrawingFeatureUI(Analytical analytical)
		{
			this.analytical = analytical;
		}

		internal DrawingFeature GetDrawingFeature()
		{
			return m_Feature;
		}
		internal void SetDrawingFeature(DrawingFeature newValue)
		{
			m_Feature = newValue;
		}

		#region IUIObject Members

		public HitType HitType
		{
			get
			{
				return HitType.DrawingFeatureUI;
			}
		}

		public object ContextData
		{
			get
			{
				return null;
			}
		}

		public object GetValue(UIValue value)
		{
			switch (value)
			{
				case UIValue.InitColor:
					// Seeds the color picker with the feature's current line color.
					return m_Feature.Line.Color;
			}
			return null;
		}

		public bool MouseTrack(int m_ptMouseX, int m_ptMouseY)
		{
			return false;
		}

		public int GetCommandMenu()
		{
			ICommandCollection commands = analytical.commands;
			// Highlights the feature while its menu is open. OnCommandEvent undoes this with
			// Highlight(-2), so the two calls must stay paired.
			m_Feature.Highlight(2);

			return commands.GetCommandIndexFromID(analytical.OwnerChart.GetCommandIndex(FinCommandID.DrawingFeatureUI));
		}

		public void OnCommandEvent(object sender, CommandsEventArgs e, ref bool fHandled)
		{
			// The highlight is cleared before the command is handled, because a command such as
			// Remove may detach the feature.
			m_Feature.Highlight(-2);
			// A palette-color command carries the palette index in nID2 and is handled before the
			// FinCommandID mapping.
			if (e.nID == 29468)
			{
				m_Feature.Line.Color = analytical.OwnerChart.Container.GetPaletteColors()[e.nID2];
				return;
			}
			// Converts the raw command ID into a FinCommandID, so the switch works on logical IDs
			// rather than raw menu IDs.
			FinCommandID FCID = analytical.OwnerChart.GetCommandIdAt(e.nID);
			switch (FCID)
			{
				case FinCommandID.DrawingFeatureProperties:
					analytical.LegendBox.ShowDrawingFeature(m_Feature);
					break;
				case FinCommandID.DrawingFeatureRemove:
					analytical.RemoveDrawing(m_Feature, true);
					break;
				case FinCommandID.DrawingFeatureHide:
					analytical.HideDrawing(m_Feature);
					break;
				case FinCommandID.DrawingFeatureLineStyleSolid:
					m_Feature.Line.Style = DashStyle.Solid;
					break;
				case FinCommandID.DrawingFeatureLineStyleDot:
					m_Feature.Line.Style = DashStyle.Dot;
					break;
				case FinCommandID.DrawingFeatureLineStyleDash:
					m_Feature.Line.Style = DashStyle.Dash;
					break;
				case FinCommandID.DrawingFeatureLineStyleDashDot:
					m_Feature.Line.Style = DashStyle.DashDot;
					break;
				case FinCommandID.DrawingFeatureLineStyleDashDotDot:
					m_Feature.Line.Style = DashStyle.DashDotDot;
					break;
				case FinCommandID.DrawingFeatureLineWidth1:
				case FinCommandID.DrawingFeatureLineWidth2:
				case FinCommandID.DrawingFeatureLineWidth3:
				case FinCommandID.DrawingFeatureLineWidth4:
				case FinCommandID.DrawingFeatureLineWidth5:
				case FinCommandID.DrawingFeatureLineWidth6:
					// This relies on DrawingFeatureLineWidth1 through DrawingFeatureLineWidth6
					// being consecutive enum values. Subtracting the offset turns each ID directly
					// into its width, so reordering those members changes the widths.
					m_Feature.Line.Width = (int)FCID - (int)FinCommandID.DrawingFeatureLineWidth;
					break;
			}
		}

		public string GetString(UIString value)
		{
			return m_Feature.DisplayName;
		}

		#endregion

	}
	#endregion

	#region GannFan
	/// <summary>
	/// Provides iimplementation for Gann Fan drawing feature.
	/// </summary>
	public class GannFan : DrawingFeature
	{
		/// <summary>
		/// Each label is paired by index with the slope in m_aTan. The two arrays must stay the
		/// same length and in the same order.
		/// </summary>
		static string[] m_szStr = new string[]
			{
				"8x1", "4x1",  "3x1",   "2x1",   "1x1",
						  "1x2",  "1x3",  "1x4",   "1x8"
			};
		/// <summary>
		/// Slope multipliers (rise per unit of run), ascending. The 1.0 entry is the 1x1 line, at
		/// index 4.
		/// </summary>
		static double[] m_aTan = new double[]
			{
				0.1316524975874,
				0.2679491924311,
				0.3394542588634,
				0.4931454260313,
				1.0,
				2.027799401989,
				2.945905004546,
				3.732050807569,
				7.595754112725
			};
		/// <summary>
		/// Default constructor for a GannFan object.
		/// </summary>
		public GannFan()
			: base()
		{ }
		/// <summary>
		/// Constructor for a GannFan object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public GannFan(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a GannFan object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public GannFan(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("GannFan_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			double fModify = 1.0;
			System.Drawing.Pen pen = CreatePen(hitTest);
			System.Drawing.Brush brush = CreateTextBrush(hitTest);
			System.Drawing.Font font = CreateTextFont();
			// Screen Y grows downward. When the end point lies below the start, the sign flips so
			// the fan opens downward instead of upward.
			if (this.StartPoint.Y < this.EndPoint.Y)
				fModify *= -1.0;
			int ofsx, nWidth;
			int ofsy = this.StartPoint.Y;
			// The fan always runs from the start point to the plot edge on the side where the end
			// point lies. Only the direction is taken from the end point, never its distance.
			if (this.StartPoint.X > this.EndPoint.X)
			// start right , end left
			{
				ofsx = r.Left;
				nWidth = this.StartPoint.X - ofsx + 1;
			}
			else
			// start left, end right
			{
				ofsx = r.Right;
				// The + 1 counts both end pixels. For example, start X 100 and a right edge of 299
				// give nWidth 200.
				nWidth = ofsx - this.StartPoint.X + 1;
			}
			for (int iFan = 0; iFan < 9; iFan++)
			{
				// Example: with nWidth 200, the 1x1 slope and fModify 1.0, y is ofsy - 200, which
				// is 200 pixels above the start.
				int y = (int)(ofsy - nWidth * fModify * m_aTan[iFan]);
				int x = ofsx;
				// A steep line can leave the plot through the top or bottom before it reaches the
				// side edge. Y is clamped to the edge, and the matching x on the same line is
				// recomputed, so the line stops at the border.
				if (y < r.Top || y > r.Bottom)
				// end is outside
				{
					int newx = -1;
					int newy = System.Math.Max(y, r.Top);
					newy = System.Math.Min(newy, r.Bottom);
					DrawingFeature.ConvertIndexRange(this.StartPoint.X, this.StartPoint.Y, x, y, ref newx, ref newy);
					x = newx;
					y = newy;
				}
				gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, x, y);
				// Labels alternate between 50% and 60% along each line, so labels on neighbouring
				// lines do not overlap near the apex.
				DrawingFeature.DrawTextAtPercent(gx, m_szStr[iFan], font, brush, this.StartPoint.X, this.StartPoint.Y, x, y, (iFan % 2) == 0 ? 50 : 60);
			}
			pen.Dispose();
			brush.Dispose();
			font.Dispose();
		}
	} // class GannFan
	#endregion

	#region FibonacciArcs
	/// <summary>
	/// Provides implementation for Finbonacci Arc painting.
	/// </summary>
	public class FibonacciArcs : SignalDrawingFeature
	{
		/// <summary>
		/// Arc radii as fractions of the start-to-end distance.
		/// </summary>
		static double[] m_arc = new double[]
			{
				0.3820000,
				0.5000000,
				0.6180000
			};
		/// <summary>
		/// Constructs a default object for a FibonacciArcs object.
		/// </summary>
		public FibonacciArcs()
			: base()
		{
		}
		/// <summary>
		/// Constrcutor for a FibonacciArcs object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and the EndDateTime to the specified values.</remarks>
		public FibonacciArcs(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{
		}
		/// <summary>
		/// Constructor for a FibonacciArcs object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and the EndDateTime to the specified values.</remarks>
		public FibonacciArcs(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{
		}
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("FibonacciArcs_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			Rectangle rcFibonacci = new Rectangle(0, 0, 0, 0);
			int d;
			System.Drawing.Pen pen;
			pen = this.CreateSignalPen(hitTest);
			// The trend line is drawn with the signal pen, and the arcs with the regular pen.
			gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y);
			pen.Dispose();
			pen = this.CreatePen(hitTest);
			double d2 = DrawingFeature.CalculateDistance(this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y);
			for (int i = 0; i < 3; i++)
			{
				// The circles are centered on the end point. For example, a distance of 100 pixels
				// gives radii of 38, 50 and 61, so the first bounding square is 76 pixels wide.
				d = (int)(d2 * m_arc[i]);
				rcFibonacci.X = this.EndPoint.X - d;
				rcFibonacci.Y = this.EndPoint.Y - d;
				rcFibonacci.Height = (d *= 2);
				rcFibonacci.Width = d;
				gx.DrawEllipse(pen, rcFibonacci.Left, rcFibonacci.Top, rcFibonacci.Width, rcFibonacci.Height);
			}
			pen.Dispose();
		}
	} // class FibonacciArcs
	#endregion

	#region FibonacciFan
	/// <summary>
	/// Provides implementation for Fibonacci Fan painting.
	/// </summary>
	public class FibonacciFan : SignalDrawingFeature
	{
		/// <summary>
		/// Fan heights as fractions of the trend line's vertical run, measured at the plot edge.
		/// </summary>
		static double[] m_archor = new double[]
			{
				0.3820000,
				0.5000000,
				0.6180000
			};
		/// <summary>
		/// Constructor for a default FibonacciFan object.
		/// </summary>
		public FibonacciFan()
			: base()
		{ }
		/// <summary>
		/// Constructor for a FibonacciFan object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to the specified values.</remarks>
		public FibonacciFan(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a FibonacciFan object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to the specified values.</remarks>
		public FibonacciFan(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("FibonacciFan_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			int x = 0, y = 0, newx, newy;
			double dist = 0.0;
			System.Drawing.Pen pen;
			// draw the trendline
			pen = this.CreateSignalPen(hitTest);
			gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y);
			pen.Dispose();
			// draw the fibonacci fans
			pen = this.CreatePen(hitTest);
			if (this.StartPoint.X > this.EndPoint.X)
			// start right , end left
			{
				x = r.Left;
			}
			else
			// start left, end right
			{
				x = r.Right;
			}
			y = -1;
			// X is fixed at the plot edge and y is passed as -1, so ConvertIndexRange supplies the
			// y where the start-to-end line meets that edge.
			DrawingFeature.ConvertIndexRange(this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y, ref x, ref y);
			// The signed vertical run from the start to that edge point. The + 1 counts both end
			// pixels, and the sign keeps the fans on the same side as the trend line.
			if (y > this.StartPoint.Y)
				dist = y - this.StartPoint.Y + 1;
			else
				dist = -(this.StartPoint.Y - y + 1);

			for (int iFan = 0; iFan < 3; iFan++)
			{
				newx = x;
				// Example: a run of -200 gives fan end points 76, 100 and 123 pixels above the
				// start.
				newy = this.StartPoint.Y + (int)(dist * m_archor[iFan]);
				// Clamped the same way as in GannFan: y is pinned to the top or bottom, and x is
				// recomputed along the same line.
				if (newy < r.Top || newy > r.Bottom)
				{
					int clipx = -1;
					int clipy = System.Math.Max(newy, r.Top);
					clipy = System.Math.Min(clipy, r.Bottom);
					DrawingFeature.ConvertIndexRange(this.StartPoint.X, this.StartPoint.Y, newx, newy, ref clipx, ref clipy);
					newx = clipx;
					newy = clipy;
				}
				gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, newx, newy);
			}
			pen.Dispose();
		}
	} // class FibonacciFan
	#endregion

	#region FibonacciRetracement
	/// <summary>
	/// Provides implementation for Fibonacci Retracement painting.
	/// </summary>
	public class FibonacciRetracement : SignalDrawingFeature
	{
		/// <summary>
		/// Retracement ratios, paired by index with the labels in m_szStr. Index 0 and index 5 are
		/// the end and start levels.
		/// </summary>
		static double[] m_Archor = new double[]
			{
				0.000000,
				0.236000,
				0.382000,
				0.500000,
				0.618000,
				1.000000,
			};
		static String[] m_szStr = new String[]
			{
				"0%",
				"23.6%",
				"38.2%",
				"50.0%",
				"61.8%",
				"100%"
			};
		/// <summary>
		/// Constructors for a default FibonacciRetracement object.
		/// </summary>
		public FibonacciRetracement()
			: base()
		{ }
		/// <summary>
		/// Constructor for a FibonacciRetracement object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public FibonacciRetracement(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a FibonacciRetracement object.
		/// </summary>
		/// <remarks>This method constructor will iniialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public FibonacciRetracement(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("FibonacciRetracement_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			System.Drawing.Pen pen;
			pen = this.CreateSignalPen(hitTest);
			System.Drawing.Pen pen2 = CreatePen(hitTest);
			System.Drawing.Brush brush = CreateTextBrush(hitTest);
			System.Drawing.Font font = CreateTextFont();
			double dist;
			int y;
			gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y);
			int minx = this.StartPoint.X;
			int maxx = this.EndPoint.X;
			// The signed span runs from the end back toward the start. Ratio 0 lands on End.Y and
			// ratio 1 lands one pixel past Start.Y. Example: start 100 and end 200 give dist -101,
			// so the 50% line is drawn at y 150.
			dist = -(this.EndPoint.Y - this.StartPoint.Y + 1);
			for (int i = 0; i < 6; i++)
			{
				y = this.EndPoint.Y + (int)(dist * m_Archor[i]);
				// The 0% and 100% bounds use the signal pen, and the inner levels use the regular
				// pen.
				gx.DrawLine(i == 0 || i == 5 ? pen : pen2,
					minx, y, maxx, y);
				// The text is placed at 85% of the level's width. The end Y is offset by 2 pixels,
				// which gives DrawTextAtPercent a slight slope to work with.
				DrawingFeature.DrawTextAtPercent(gx, m_szStr[i], font, brush, minx, y, maxx, y + 2, 85);
			}
			pen.Dispose();
			pen2.Dispose();
			brush.Dispose();
			font.Dispose();
		}
	} // class FibonacciRetracement
	#endregion

	#region FibonacciTimeZones
	/// <summary>
	/// Provides implementation for Fibonacci Time Zone painting.
	/// </summary>
	public class FibonacciTimeZones : SignalDrawingFeature
	{
		/// <summary>
		/// Default constructor for a FibonacciTimeZones object.
		/// </summary>
		public FibonacciTimeZones()
			: base()
		{ }
		/// <summary>
		/// Constructor for a FibonacciTimeZones object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public FibonacciTimeZones(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a FibonacciTimeZones object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public FibonacciTimeZones(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("FibonacciTimeZones_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			int x, y1, y2, right;
			double dd, maxdd, mindd;
			int a = 1, b = 2, c;
			bool penSwapped = false;
			System.Drawing.Pen pen;
			pen = this.CreateSignalPen(hitTest);
			y1 = r.Top;
			y2 = r.Bottom;
			right = r.Right;
			// The tool can be drawn in either direction, so the smaller index is always taken as
			// the origin of the zones.
			if (this.StartX > this.EndX)
			{
				mindd = this.EndIndex;
				maxdd = this.StartIndex;
			}
			else
			{
				mindd = this.StartIndex;
				maxdd = this.EndIndex;
			}
			// main loop...
			dd = (int)mindd;
			while (dd <= maxdd)
			{
				x = AttachedAnalytical.XAxis.ValueToPixel(dd + 1);
				if (x > right)
					break;
				gx.DrawLine(pen, x, y1, x, y2);
				if (!penSwapped)
				{
					pen.Dispose();
					// Only the first line, the origin, uses the signal pen. The pen is swapped
					// once, and penSwapped keeps the swap from repeating.
					pen = this.CreatePen(hitTest);
					penSwapped = true;
				}
				// The step follows the Fibonacci sequence 1, 2, 3, 5, 8 and so on. From an origin
				// of 10, lines fall at 10, 11, 13, 16, 21, 29.
				dd += a;
				c = a;
				a = b;
				b += c;
			}
			pen.Dispose();
		}
	} // class FibonacciTimeZones
	#endregion

	#region MidpointTironeLevels
	/// <summary>
	/// Provides implementation for Midpoint Tirone Levels painting.
	/// </summary>
	public class MidpointTironeLevels : SignalDrawingFeature
	{
		/// <summary>
		/// Constructor for a default MidpointTironeLevels object.
		/// </summary>
		public MidpointTironeLevels()
			: base()
		{ }
		/// <summary>
		/// Constructor for a MidpointTironeLevels object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StratDateTime and EndDateTime to the specified values.</remarks>
		public MidpointTironeLevels(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a MidpointTironeLevels object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public MidpointTironeLevels(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		/// <summary>
		/// Draws the Tirone levels for both subclasses. bMidPoint selects the midpoint variant, and
		/// false selects the mean variant used by MeanTironeLevels. Despite their names, x2 and x4
		/// are pixel rows from GetPixelBounds, and the level lines are horizontal.
		/// </summary>
		protected void PaintTironeLevels(bool bMidPoint, DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			int x1, x2, x, y, x3, x4;
			System.Drawing.Pen pen;
			this.GetPixelBounds(this.StartIndex, this.EndIndex, out x1, out x2, out x3, out x4);
			if (bMidPoint)
			{
				// The midpoint between the two bound rows. For example, rows 100 and 400 give a
				// row of 250.
				x = (x2 - x4) / 2 + x4;
			}
			else
			{
				// The mean level averages the two bound rows and the end point's row.
				x = (x2 + x4 + this.EndPoint.Y) / 3;
			}
			pen = this.CreateSignalPen(hitTest);
			gx.DrawLine(pen, this.StartPoint.X, x, this.EndPoint.X, x);
			pen.Dispose();
			pen = this.CreatePen(hitTest);
			if (bMidPoint)
			{
				// Splits the bound range into thirds. With rows 100 and 400, the lines fall at 300
				// and 200.
				y = x2 - (x2 - x4) / 3;
				gx.DrawLine(pen, this.StartPoint.X, y, this.EndPoint.X, y);
				y = x4 + (x2 - x4) / 3;
				gx.DrawLine(pen, this.StartPoint.X, y, this.EndPoint.X, y);
			}
			else
			{
				// The remaining four lines are placed symmetrically around the mean row x, using
				// the span between the bounds and the reflection of each bound about x.
				y = x + (x2 - x4);
				gx.DrawLine(pen, this.StartPoint.X, y, this.EndPoint.X, y);
				y = x * 2 - x4;
				gx.DrawLine(pen, this.StartPoint.X, y, this.EndPoint.X, y);
				y = x * 2 - x2;
				gx.DrawLine(pen, this.StartPoint.X, y, this.EndPoint.X, y);
				y = x - (x2 - x4);
				gx.DrawLine(pen, this.StartPoint.X, y, this.EndPoint.X, y);
			}

			pen.Dispose();
		}
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("MidpointTironeLevels_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			this.PaintTironeLevels(true, gx, r, hitTest);
		}
	} // class MidpointTironeLevels
	#endregion

	#region MeanTironeLevels
	/// <summary>
	/// Provides implementation for Mean Tirone Levels painting.
	/// </summary>
	public class MeanTironeLevels : MidpointTironeLevels
	{
		/// <summary>
		/// Constructor for a default MeanTironeLevels object.
		/// </summary>
		public MeanTironeLevels()
			: base()
		{ }
		/// <summary>
		/// Constructor for a MeanTironeLevels object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public MeanTironeLevels(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a MeanTironeLevels object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public MeanTironeLevels(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("MeanTironeLevels_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			this.PaintTironeLevels(false, gx, r, hitTest);
		}
	} // class MeanTironeLevels
	#endregion

	#region SpeedResistanceLines
	/// <summary>
	/// Provides implementation for Speed Resistance Lines painting.
	/// </summary>
	public class SpeedResistanceLines : DrawingFeature
	{
		/// <summary>
		/// Constructor for a default SpeedResistanceLines object.
		/// </summary>
		public SpeedResistanceLines()
			: base()
		{ }
		/// <summary>
		/// Constructor for a SpeedResistanceLines object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public SpeedResistanceLines(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a SpeedResistanceLines object.
		/// </summary>
		/// <remarks>This method constructor will initialize the StartDateTime and EndDateTime to the specified values.</remarks>
		public SpeedResistanceLines(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("SpeedResistanceLines_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			int x = 0, y = 0, newx, newy;
			double dist = 0.0;
			System.Drawing.Pen pen;
			// draw the trendline
			pen = this.CreatePen(hitTest);
			gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y);
			// draw the speed lines
			if (this.StartPoint.X > this.EndPoint.X)
			// start right , end left
			{
				x = r.Left;
			}
			else
			// start left, end right
			{
				x = r.Right;
			}
			y = -1;
			// This uses the same edge projection as FibonacciFan.
			DrawingFeature.ConvertIndexRange(this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y, ref x, ref y);
			if (y > this.StartPoint.Y)
				dist = y - this.StartPoint.Y + 1;
			else
				dist = -(this.StartPoint.Y - y + 1);
			for (int iFan = 1; iFan < 3; iFan++)
			{
				newx = x;
				// Only the 1/3 and 2/3 lines are drawn, because the full line is the trend line
				// itself. Example: a run of -300 gives end points 100 and 200 pixels above the
				// start.
				newy = this.StartPoint.Y + (int)(dist * iFan / 3.0);
				if (newy < r.Top || newy > r.Bottom)
				{
					int clipx = -1;
					int clipy = System.Math.Max(newy, r.Top);
					clipy = System.Math.Min(clipy, r.Bottom);
					DrawingFeature.ConvertIndexRange(this.StartPoint.X, this.StartPoint.Y, newx, newy, ref clipx, ref clipy);
					newx = clipx;
					newy = clipy;
				}
				gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, newx, newy);
			}
			pen.Dispose();
		}
	} // class SpeedResistanceLines
	#endregion

	#region QuadrantLines
	/// <summary>
	/// Provides implementation for Quadrant Lines painting.
	/// </summary>
	public class QuadrantLines : SignalDrawingFeature
	{
		/// <summary>
		/// Constructor for a default QuadrantLines object.
		/// </summary>
		public QuadrantLines()
			: base()
		{ }
		/// <summary>
		/// Constructor for a QuadrantLines object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to the specified values.</remarks>
		public QuadrantLines(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a QuadrantLines object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to the specified values.</remarks>
		public QuadrantLines(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("QuadrantLines_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			int x1, x2, x3, x4, x, y2, y3;
			System.Drawing.Pen pen;
			pen = this.CreatePen(hitTest);
			this.GetPixelBounds(this.StartIndex, this.EndIndex, out x1, out x2, out x3, out x4);
			// The center row between the two bound rows.
			x = (x2 + x4) / 2;
			gx.DrawLine(pen, this.StartPoint.X, x, this.EndPoint.X, x);
			pen.Dispose();
			pen = this.CreatePen(hitTest);
			gx.DrawLine(pen, this.StartPoint.X, x2, this.EndPoint.X, x2);
			gx.DrawLine(pen, this.StartPoint.X, x4, this.EndPoint.X, x4);
			// The quarter lines lie halfway between each bound and the center. For example, bounds
			// at 100 and 500 give rows 200, 300 and 400.
			y2 = (x2 + x) / 2;
			gx.DrawLine(pen, this.StartPoint.X, y2, this.EndPoint.X, y2);
			y3 = (x4 + x) / 2;
			gx.DrawLine(pen, this.StartPoint.X, y3, this.EndPoint.X, y3);
			pen.Dispose();
		}
	} // class QuadrantLines
	#endregion

	#region TrendLine
	/// <summary>
	/// Provides implementation for Trend Line painting.
	/// </summary>
	public class TrendLine : DrawingFeature
	{
		/// <summary>
		/// Constructor for a default TrendLine object.
		/// </summary>
		public TrendLine()
			: base()
		{ }
		/// <summary>
		/// Constructor for a TrendLine object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to the specified values.</remarks>
		public TrendLine(double startDateTime, double endDateTime)
			: base(startDateTime, endDateTime)
		{ }
		/// <summary>
		/// Constructor for a TrendLine object.
		/// </summary>
		/// <remarks>This method constructor will initalize the StartDateTime and EndDateTime to the specified values.</remarks>
		public TrendLine(System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		/// <summary>
		/// Constructor of a TrendLine object.
		/// </summary>
		/// <remarks>This method constructor initialize the StartPrice and EndPrice to the specified values.</remarks>
		public TrendLine(double startPrice, double endPrice, double startDateTime, double endDateTime)
			: base()
		{
			// The prices are set directly rather than taken from a series. DrawSeries.CustomPrice
			// makes the drawing use them, and free drawing is enabled so the ends can sit at any
			// price.
			this.CustomStartPrice = startPrice;
			this.CustomEndPrice = endPrice;
			this.StartXValue = startDateTime;
			this.EndXValue = endDateTime;
			this.drawSeriesValue = DrawSeries.CustomPrice;
			this.FreeDrawEnabled = true;
		}
		public TrendLine(double startPrice, double endPrice, System.DateTime startDateTime, System.DateTime endDateTime)
			: this(startPrice, endPrice, startDateTime.ToOADate(), endDateTime.ToOADate())
		{ }
		internal override string CreateDefaultName()
		{
			return (AttachedAnalytical.OwnerChart as Internal.IResourceProvider).GetString("TrendLine_Name");
		}
		protected override void IntPaint(DravoTec.WinForms.Internal.IGraphicsEx gx, System.Drawing.Rectangle r, bool hitTest)
		{
			System.Drawing.Pen pen;
			pen = this.CreatePen(hitTest);
			gx.DrawLine(pen, this.StartPoint.X, this.StartPoint.Y, this.EndPoint.X, this.EndPoint.Y);
			pen.Dispose();
		}
	} // class TrendLine
	#endregion
}
