/*
 * Base for box charts in which each point is drawn as a cuboid between a start value and an end
 * value. A derived RunChartAlgorith is driven twice by the inherited CalculateChart: first with a
 * null handler only to count points, then with AddNewPoint to write both Y rows, optional X values
 * and each point's source data index. Painting gets a point's two series values in successive
 * calls, keeping the first in m_lastValue and drawing the box on the second. Helpers cover picture
 * markers, default box borders and the selection label showing a point's trading tip and source
 * index.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Summary description for UpDownBox.
	/// </summary>
	public abstract class UpDownBox : JapaneseGallery {
		protected internal delegate void NewPointHandler(double iniValue, double Value, bool bUseXValue, double xValue, int originalDataIndex, int pointIndex);

		protected Color
			UpColor,
			DownColor;
		protected int[] OriginalIndices;
		private int[] boxesCount;

		/// <summary>
		/// Returns the number of points produced; the value must be the same whether or not a
		/// handler is supplied.
		/// </summary>
		protected internal abstract int RunChartAlgorith(NewPointHandler newpointFunc);

		protected internal override void PaintGallery(int nGallery, PaintMarkBase pms, out int pnChangeSeries, out int pnChangePoint) {

			bool bPainted = false;

			// -1 means no value is pending; the first call of a pair stores the pixel value, and
			// the second draws between the two in series order, then resets.
			if (m_lastValue <= -1)
				m_lastValue = pms.m_xyValue;
			else {
				if (pms.m_firstSeries < pms.m_lastSeries)
					bPainted = DrawOneBox (pms, pms.m_xyIndex, m_lastValue, pms.m_xyValue, pms.m_xyDist);
				else
					bPainted = DrawOneBox (pms, pms.m_xyIndex, pms.m_xyValue, m_lastValue, pms.m_xyDist);
				m_lastValue = -1;
			}

			if (bPainted) {
				pnChangeSeries = pnChangePoint = 0;
				return;
			}

			// A miss reports a change of series; a hit found during detection reports 0 for both
			// instead.
			pnChangeSeries = 1;
			pnChangePoint = 0;
		}

		protected internal override int CountNewDataPoints() {
			return RunChartAlgorith (null);
		}

		protected internal override int FillNewDataPoints() {
			int pCount = ( (IData) OwnerChart.Renderer.ChartData ).Points;
			// Sized from the point count CalculateChart set before this pass, so the algorithm's
			// point indices should stay below it.
			OriginalIndices = new int[pCount];
			boxesCount = new int[pCount];

			return RunChartAlgorith (new NewPointHandler (AddNewPoint));
		}

		/// <summary>
		/// Gets a reference to the integer table holding, for each relative data index, its absolute data
		/// index. Please read the table below for an explanation of data indexes.
		/// </summary>
		protected int[] OriginalIndex {
			get {
				return this.OriginalIndices;
			}
		}

		/// <summary>
		/// Gets a reference to the integer table holding the number of boxes covered by each data.
		/// </summary>
		protected int[] BoxesCount {
			get {
				return this.boxesCount;
			}
		}
		/// <summary>
		/// The method is called to add a point when the new group
		/// of points is calculated.
		/// </summary>
		protected internal virtual void AddNewPoint(double iniValue, double Value, bool bUseXValue,
			double xValue, int originalDataIndex, int pointIndex) {
			IData data = (IData) OwnerChart.Renderer.ChartData;
			IDataArray dataArray = data.Y;

			dataArray[0, pointIndex] = iniValue;
			dataArray[1, pointIndex] = Value;

			if (bUseXValue) {
				dataArray = data.X;
				dataArray[0, pointIndex] = xValue;

				// Row 1 of X is written separately only when the X array is not shared.
				if (!dataArray.Shared) {
					dataArray[1, pointIndex] = xValue;
				}
			}

			if (pointIndex >= 0) {
				if (pointIndex < OriginalIndex.Length) {
					OriginalIndex[pointIndex] = originalDataIndex;
				}
			}
		}

		// Draws a box, can be used in the Paint method
		protected internal virtual bool DrawOneBox(PaintMarkBase pms, int x, int yIni, int yValue,
			int nBarWidth) {
			Point3D p1, p2;
			Flag3D flags3D = Flag3D.None;
			Face faces3D = Face.Top;

			// The box spans nBarWidth pixels horizontally from value to start value, at a depth
			// clamped to zero or more.
			p1.x = x;
			p1.y = yValue;
			p2.x = x + nBarWidth;
			p2.y = yIni;
			p2.z = p1.z = Math.Max(pms.m_p3DMarker.z, 0);

			if (pms.IsFlag( AttributesFlags.AreaMarker_Enabled3D))
			{
				flags3D	|= Flag3D.Gradient;
			}
			pms.m_engine3D.Cuboid(pms.m_gx, p1, p2, pms.m_brushFill,
				pms.m_penBorder, null, faces3D,
				flags3D);

			if (pms.m_bDetecting && pms.DetectCheck()) {
				// A hit sets series 0 when yIni is greater than yValue and series 1 otherwise.
				pms.m_currentSeries = (yIni > yValue) ? 0 : 1;
				return true;
			}

			return false;
		}

		protected internal void LoadSeriesAttributesPicture(SeriesAttributes series, Bitmap bmp) {
			ChangeJapanesePixels (bmp, series.Color);
			series.Picture = bmp;
            series.MarkerShape = MarkerShape.Picture;
		}

		protected internal void ChangeJapanesePixels(Bitmap bmp, Color newClr) {
			if (bmp == null) return;

			// The color found at pixel (4, 8) is the one replaced throughout the bitmap by the
			// series color.
			DrawingHelpers.ReplaceColorInBitmap (bmp, bmp.GetPixel (4, 8), newClr);
		}

		protected internal void ConfigureBoxSeries(SeriesAttributes series, string text) {
			series.InternalText = text;

			BorderAttributes a = series.Border;
			a.Visible = true;
			a.Color = Color.Black;
			a.Effect = BorderEffect.None;
		}

		/// <summary>
		/// True when any border setting differs from what ConfigureBoxSeries applies: visible,
		/// black, no effect, and default width and style.
		/// </summary>
		protected bool ShouldSerializeBoxSeriesBorder(SeriesAttributes series) {
			BorderAttributes ba = series.Border;
			if (!ba.Visible) return true;
			if (ba.ShouldSerializeWidth ()) return true;
			if (ba.Effect != BorderEffect.None) return true;
			if (!DrawingHelpers.AreColorsEqual (ba.Color, Color.Black)) return true;
			return ba.ShouldSerializeStyle ();
		}

		internal override void UpdateSelectionEdge(int iPointInView) {
            if (OriginalIndex.Length <= iPointInView) return;
            AxisY axisY = OwnerChart.AttachedChart.AxisY;
            int decimals = axisY.LabelsFormat.Decimals;
            string label = null;
            bool boxChangeLabel = GetTradingLabel (ref label, iPointInView);
            // For example tip "B3" and source index 7 give "B3 (7)", and no tip gives "(7)".
            string finalLabel = label + (boxChangeLabel ? " (" : "(") + OriginalIndex[iPointInView] + ")";
            // Drawing uses a Graphics created from the chart window, which is disposed once the
            // label is drawn.
            Graphics graphics = ((Control) OwnerChart.Container.Window).CreateGraphics();
            using (Brush brush = new SolidBrush(axisY.TextColor))
            {
                Rectangle rect = OwnerChart.Container.PlotArea;
                Font serieslabelFont = axisY.Font;
                int Left = rect.Left;
                DrawLabel(finalLabel, graphics, serieslabelFont, rect.Width, ref Left, rect, brush);
            }
            graphics.Dispose();
		}
        private int m_lastValue = -1;
	}
}
