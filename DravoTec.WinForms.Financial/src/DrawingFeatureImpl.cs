/*
 * Holds the per-feature cached state that recalculation fills in, the highlight toggle, and
 * persistence of the feature's settings. SerializeState writes or reads each setting by name
 * through IPersistBase, and after a load copies the custom prices and X values into the cached
 * fields so the public getters report them before the next Recalculate.
 */
namespace DravoTec.WinForms.Financial
{
    using DravoTec.WinForms;
    using DravoTec.WinForms.Financial.Internal;
    using DravoTec.WinForms.Internal;
    using System;
	using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;
    using System.Windows.Forms;

    partial class DrawingFeature
    {
		const SourceData def_dataSeries = SourceData.ClosePrice;
		const bool def_freeDraw = false;
		const bool def_visible = true;
		internal const int DefaultHitTolerance = 4;

		/// <summary>
		/// Both start true so the first Recalculate computes indices, cached prices and pixel
		/// points.
		/// </summary>
		internal bool DirtyFlag = true;
		internal bool RecalcFlag = true;
		internal Analytical AttachedAnalytical;
        
		Line line;
        /// <summary>
        /// Prices at the two ends, taken from the bound series or from the custom prices in free
        /// draw; startX and endX hold the X actually used after snapping.
        /// </summary>
        double startValue;
        double endValue;
        double startX;
        double endX;
        internal int StartIndex;
		internal int EndIndex;
		internal System.Drawing.Point StartPoint;
		internal System.Drawing.Point EndPoint;
		bool forceHightlight;

        /// <summary>
        /// Returns string indicating the type of the feature.
        /// </summary>
        /// <returns>string representing feature type</returns>
        internal abstract string CreateDefaultName();

        /// <summary>
        /// Gets whether the line is currently widened for highlighting.
        /// </summary>
        internal bool HighlightForced
        {
            get { return forceHightlight; }
        }

        /// <summary>
        /// Highlights the line by specified amount of pixels.
        /// </summary>
        internal void Highlight(int pxsize)
        {
            // The width change is additive, so Highlight(3) followed by Highlight(-3) restores the
            // width and clears the flag.
            this.forceHightlight = (pxsize > 0);
            this.Line.Width += pxsize;            
        }

        #region IPersistable

        void IPersistable.Serialize(bool ser, IPersistBase p)
        {
            this.SerializeState(ser, p);
        }

        internal virtual void SerializeState(bool ser, IPersistBase p)
        {
            p.Serialize("Name", ref CustomName);
            this.DataSeriesSource = (SourceData)p.Serialize("DataSeries", this.DataSeriesSource, def_dataSeries);
            p.Serialize("Visible", ref VisibleFlag, def_visible);
            p.Serialize("FreeDraw", ref FreeDrawEnabled, def_freeDraw);
            // The Line getter creates a default line when none exists, so there is always an
            // object to write.
            this.line = (Line)p.Serialize("Line", this.Line, null, ObjFlags.Object);
            p.Serialize("StartPrice", ref this.CustomStartPrice, 0d);
            p.Serialize("EndPrice", ref this.CustomEndPrice, 0d);
            p.Serialize("StartX", ref this.StartXValue, 0d);
            p.Serialize("EndX", ref this.EndXValue, 0d);

            if (!ser)
            {
                this.startValue = this.CustomStartPrice;
                this.endValue = this.CustomEndPrice;
                this.startX = this.StartXValue;
                this.endX = this.EndXValue;
            }
        }

        #endregion IPersistable
    }
}
