namespace DravoTec.WinForms.Financial
{
    using DravoTec.WinForms;
    using DravoTec.WinForms.Financial.Internal;
    using DravoTec.WinForms.Internal;
    using System;
	using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;

    /// <summary>
    /// Base class for features added to analytical charts.
    /// </summary>
    public abstract partial class DrawingFeature : PropertyGridCustomizer, IPersistable
    {
        /// <summary>
        /// Constructs a DrawingFeature.
        /// </summary>
        public DrawingFeature()
        {
			// An empty name makes the Name getter build and store a default name once the feature
			// is attached.
			CustomName = string.Empty;
			StartPoint = System.Drawing.Point.Empty;
			EndPoint = System.Drawing.Point.Empty;
        }

        /// <summary>
        /// Constructs a DrawingFeature.
        /// </summary>
        /// <param name="startDateTime">start double datetime value</param>
        /// <param name="endDateTime">end double datetiem value</param>
        public DrawingFeature(double startDateTime, double endDateTime) : this()
        {
            // Sets the stored fields directly instead of StartX/EndX, so nothing is marked dirty
            // or refreshed before the feature is attached. The StartX/EndX getters report 0 until
            // the indices are next computed.
            this.StartXValue = startDateTime;
            this.EndXValue = endDateTime;
        }

        /// <summary>
        /// Constructs a DrawingFeature.
        /// </summary>
        /// <param name="startDateTime">start datetime value</param>
        /// <param name="endDateTime">end datetiem value</param>
        public DrawingFeature(DateTime startDateTime, DateTime endDateTime) : this(startDateTime.ToOADate(), endDateTime.ToOADate())
        {
        }

        /// <summary>
        /// Tells whether the feature has been attached to a Analytical instance.
        /// </summary>
        internal bool IsAttached
        {
            get
            {
                return AttachedAnalytical != null;
            }
        }

        /// <summary>
        /// Passes the chart ambient settings to the line attributes.
        /// </summary>
        internal virtual void ApplyLineAmbient()
        {
            // The feature, its chart and the chart's host are each checked, because each can be
            // detached on its own. While line is still null there is nothing to update, and the
            // Line getter applies the ambient when it creates the line.
            if (IsAttached && AttachedAnalytical.IsAttached && AttachedAnalytical.OwnerChart.IsAttached && line != null)
                (line as IRequiresAmbient).SetAmbient(AttachedAnalytical.OwnerChart.Ambient);
        }

        /// <summary>
        /// Attaches the feature to monitor a internal chart.
        /// </summary>
        /// <param name="analytical">related analytical chart reference</param>
		internal virtual void Attach(Analytical analytical)
		{
			this.AttachedAnalytical = analytical;
			ApplyLineAmbient();
		}

        /// <summary>
        /// Detaches the feature from monitoring.
        /// </summary>
        internal virtual void Detach()
        {
            // Hiding comes before the reference is cleared, because the Visible setter calls
            // Refresh and needs the chart to redraw without this shape. A feature that is already
            // hidden triggers no refresh.
            this.Visible = false;
			this.AttachedAnalytical = null;
        }

        /// <summary>
        /// Process changes in the visual settings.
        /// </summary>
        internal virtual void Refresh()
        {
            if (!IsAttached)
                return;

            // A chart that is not active is not redrawn here.
            if (AttachedAnalytical.IsActive)
            {
                AttachedAnalytical.RepaintAmbient();
		        AttachedAnalytical.LegendBox.Refresh();
            }
        }

        /// <summary>
        /// Creates renderer specific pen to use in drawing operation.
        /// </summary>
        /// <param name="bDetect">whether pen is used in hit testing operation</param>
        /// <returns>pre-defined Pen instance</returns>
        protected internal Pen CreatePen(bool bDetect)
        {
            return CreatePen(this.Line.Style, bDetect);
        }

        /// <summary>
        /// Creates renderer specific pen to use in drawing operation.
        /// </summary>
        /// <param name="bDetect">whether pen is used in hit test operation</param>
        /// <param name="style">dash style to use</param>
        /// <returns>pre-defined Pen instance</returns>
        protected internal Pen CreatePen(DashStyle style, bool bDetect)
        {
            Line line = this.Line;
            return CreatePen(line.Color, line.Width, style, line.StartCap, line.EndCap, bDetect);
        }

        private Pen CreatePen(Color plotColor, int plotWidth, DashStyle dashStyle, LineCap startCap, LineCap endCap, bool bDetect)
        {
            Pen pen;
            // The hit-test pen is solid black and 4 pixels wider than the line, so points near the
            // line also count as hits. For example, width 1 becomes 5. Dash gaps are ignored so a
            // dashed line can be hit anywhere along it.
            if (bDetect)
                pen = new Pen(Color.Black, plotWidth + 4);
            else
            {
                pen = new Pen(plotColor, plotWidth);
                pen.DashStyle = dashStyle;
            }
            pen.StartCap = startCap;
            pen.EndCap = endCap;
            return pen;
        }

        /// <summary>
        /// Creates renderer specific brush to use in text drawing operation.
        /// </summary>
        /// <param name="bDetect">whether brush is used in hit testing operation</param>
        /// <returns>pre-defined Brush instance</returns>
        protected internal Brush CreateTextBrush(bool bDetect)
        {
            // Black for hit testing, because IsHit treats any non-white pixel as a hit.
            return new SolidBrush((bDetect) ? Color.Black : this.Line.Color);
        }

        /// <summary>
        /// Creates renderer specific font to use in text drawing operation.
        /// </summary>
        /// <returns>pre-defined Font instance</returns>
        protected internal Font CreateTextFont()
        {
            // A new font is created on every call, so each caller owns and disposes its own
            // instance.
            return new Font("Arial", 8);
        }

        /// <summary>
        /// Indicates whether the shape is hit at the specified point.
        /// </summary>
        /// <param name="pt">Hit-testing point (relative to clipping region).</param>
        /// <param name="r">The clipping region for hit-testing.</param>
        /// <returns>true if this shape is hit by the specified point; otherwise, false.</returns>
        protected internal virtual bool IsHit(System.Drawing.Point pt, System.Drawing.Rectangle r)
        {
            if (!Visible)
                return false;

			// Hit testing paints onto a single white pixel. The translation below moves pt onto
			// pixel (0,0), so the pixel changes colour only if the shape covers pt.
			Bitmap bmp = new Bitmap(1, 1);
            bmp.SetPixel(0, 0, Color.White);

            Graphics nativeGraphics = Graphics.FromImage(bmp);
            nativeGraphics.TranslateTransform(-pt.X, -pt.Y);

            IGraphicsEx gx = new GraphicsEx(nativeGraphics);
            // Points are brought up to date before painting, so the test runs against the current
            // data and axes.
            this.Recalculate();
            this.IntPaint(gx, r, true);

            Color c = bmp.GetPixel(0, 0);

            // Any channel below 255 counts as a hit. Alpha is not compared.
            bool result = (c.R != 255 || c.G != 255 || c.B != 255);
            bmp.Dispose();
            gx.Dispose();

            return result;
        }

        /// <summary>
        /// The feature draws itself by this method.
        /// </summary>
        /// <param name="gx">graphics instance</param>
        /// <param name="r">clipping rectangle</param>
        /// <param name="printing">whether renderer is for printing or not</param>
        /// <param name="logX">special variable for log-scale in X axis</param>
        /// <param name="logY">special variable for log-scale in Y axis</param>
        protected internal virtual void Paint(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
        {
            if (!Visible)
                return;

            this.Recalculate();
            // When both ends land on the same pixel the shape has zero length and nothing is
            // painted.
            if (this.StartPoint.Equals(this.EndPoint))
                return;

            this.IntPaint(gx, r, false);
        }
        
        /// <summary>
        /// Paints the shape using the provided graphics.
        /// </summary>
        /// <param name="gx">graphics instance</param>
        /// <param name="r">clipping rectangle</param>
        /// <param name="hitTest">whether instance is currently performing hit-testing operation or not</param>
        protected abstract void IntPaint(IGraphicsEx gx, Rectangle r, bool hitTest);
    }
}
