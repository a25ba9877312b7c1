/*
 * Builds a Renko chart: from one bound data series it emits fixed-height rising or falling boxes
 * to a point handler and counts them. The box height comes from BoxSize, read as a percentage of
 * the first valid value when IsPercentualBox is set. Changing either setting recalculates the
 * chart, and SerializeChart saves or loads both with their defaults. DoTradingAnalysis marks buy
 * and sell signals where box direction changes in the renderer's chart data.
 */
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms;
namespace DravoTec.WinForms.Financial
{
	/// <include file='help-en/Financial.doc.xml' path='helpstrings/class[@rname="Renko Class"]/*' />
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public sealed class Renko : UpDownBox
	{
		/// <summary>
		/// Default box size, a percentage of the first valid value when percentual, otherwise an
		/// absolute step.
		/// </summary>
		private const double c_dBoxSize   = 5;
		private const bool   c_bPercentual= true;

		double m_boxSize  = c_dBoxSize;
		bool   m_percentualBox = c_bPercentual;

		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_GetGalleryBitmap"]/*' />
		protected internal override Bitmap GetGalleryBitmap()
		{
			return DravoTec.WinForms.Financial.Internal.DrawingHelpers.LoadImageResource("Renko");
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_GetGalleryString"]/*' />
		protected internal override string[] GetGalleryString()
		{
			return new string[] { ((DravoTec.WinForms.Financial.Internal.IResourceProvider)OwnerChart).GetString("renko_chart_name") };
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_GetGalleryProperties"]/*' />
		protected internal override GalleryProp GetGalleryProperties(int nGallery)
		{
			return	(DravoTec.WinForms.Internal.GalleryProp.StackedDomain|DravoTec.WinForms.Internal.GalleryProp.Stacked|
				DravoTec.WinForms.Internal.GalleryProp.Linear|DravoTec.WinForms.Internal.GalleryProp.Scatter|
				DravoTec.WinForms.Internal.GalleryProp.Area|DravoTec.WinForms.Internal.GalleryProp.CanHaveCurves);

		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_SetDefaults"]/*' />
		protected internal override void SetDefaults()
		{
			base.SetDefaults();
			m_boxSize = c_dBoxSize;
			m_percentualBox=c_bPercentual;
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_SerializeChart"]/*' />
		protected internal override void SerializeChart(bool bSaving, DravoTec.WinForms.Internal.IPersistBase pers)
		{
			base.SerializeChart(bSaving, pers);
			pers.Serialize("BoxSize", ref m_boxSize, c_dBoxSize);
			pers.Serialize("PercentualBox", ref m_percentualBox, c_bPercentual);
		}
		/// <summary>
		/// The allow argument is not consulted; the box-series border rule alone decides.
		/// </summary>
		internal override bool AllowSeriesAttribute(SeriesAttributes attr, bool allow)
		{
			return ShouldSerializeBoxSeriesBorder(attr);
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/property[@rname="Color_BoxSize"]/*' />
		[DefaultValue(c_dBoxSize)]
		public double BoxSize 
		{
			get { return m_boxSize; }
			// Only a real change recalculates the chart.
			set 
			{
				if(m_boxSize != value)
				{
					m_boxSize = value;
					RecalculateChart();
				}
			}
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/property[@rname="PercentualBox"]/*' />
		[DefaultValue(c_bPercentual)]
		public bool IsPercentualBox 
		{
			get { return m_percentualBox; }
			set 
			{
				if(m_percentualBox != value)
				{
					m_percentualBox = value;
					RecalculateChart();
				}
			}
		}
		/// <summary>
		/// Example: BoxSize 5 and a first value of 200 give 10 when percentual and 5 otherwise. The
		/// step is fixed for the whole run from the first valid value.
		/// </summary>
		internal double GetBoxSizeFor(double firstPointValue) 
		{
			if (this.IsPercentualBox) return this.BoxSize * firstPointValue / 100;
			else return this.BoxSize;
		}	
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/ChartAlgoritm[@name="RenkoAlgotrithm"]/*' />
		protected internal override int RunChartAlgorith(NewPointHandler newpointFunc)
		{

			// Boxes go to newpointFunc as (start, end) pairs and are counted; with a null handler
			// the run only counts. yValue tracks the top and xValue the bottom of the last box,
			// and both start at the first valid value.
			int idx = 0;
			int boxCount = 0;
			IFinancialSeries series		= OwnerChart.Renderer;
			IDataArray pointDataArray	= series.Values;
			IDataArray fillValueArray	= series.XValues;
			bool		useXValues	= series.HasXValues;
			int			pointsCount	= series.ValueCount;
			int			bindedIdx	= OwnerChart.DataBindingSettings.GetSeriesIndex(this.DataSeries);
			bool		noHandler	= (newpointFunc == null);

			double stepSize;
			// FindFirstValid sets idx to -1 when no valid value exists, and then no boxes are
			// made.
			double xValue, yValue = xValue = CompactedFinancialData.FindFirstValid(pointDataArray, bindedIdx, pointsCount, out idx);
			if (idx == -1)
				return 0;

			stepSize = this.GetBoxSizeFor(yValue);
			for (idx++; idx < pointsCount; idx++ ) 
			{
				double dataVal = (pointDataArray[bindedIdx,idx]);
				// Data.Hidden marks a missing value and is skipped without touching the box state.
				if (dataVal == Data.Hidden)
					continue;
				// Only moves of at least one full step outside the range from xValue to yValue
				// draw boxes, and the int cast truncates. Example, step 10 from 100: 125 gives two
				// up boxes (100-110, 110-120), top 120 and bottom 110; then 95 gives one down box,
				// 110-100.
				if (dataVal > yValue)
				{
					//add boxes up
					int boxes = (int)((dataVal-yValue)/stepSize);
					if (boxes <= 0)
						continue;
					for (int i = 0; i < boxes; i++ )
					{
						if(!noHandler)
							newpointFunc( yValue, yValue + stepSize, useXValues, useXValues ? fillValueArray[0,idx]:0, idx, boxCount );
						yValue += stepSize;
						boxCount++;
					}
					// Setting the bottom to the base of the last up box means a reversal must fall
					// a full step below that box.
					xValue = yValue - stepSize;
				}
				else if (dataVal < xValue)
				{
					//new box down
					int boxes = (int)((xValue-dataVal)/stepSize);
					if (boxes <= 0)
						continue;
					for (int i = 0; i < boxes; i++ )
					{
						if(!noHandler)
							newpointFunc( xValue, xValue - stepSize, useXValues, useXValues ? fillValueArray[0,idx]:0, idx, boxCount );
						xValue -= stepSize;
						boxCount++;
					}
					// Likewise, the top becomes the upper edge of the last down box.
					yValue = xValue + stepSize;
				}
			}
			return boxCount;
		}

			
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="Renko_DoTradingAnalysis"]/*' />
		protected internal override void DoTradingAnalysis()
		{
			// A Y[1] below Y[0] is read as a falling box. A BUY is set on a rising box that
			// directly follows a falling one, and a SELL on a falling box after a rising one.
			// posIdx and negIdx number the two kinds separately from 1. A box with equal values
			// sets no signal for its successor.
			base.DoTradingAnalysis();

			int posIdx = 1;
			int negIdx = 1;

			IDataEx data		= OwnerChart.Renderer.ChartData;

			for(int idx = 1; idx < data.Points; ++idx)
			{
				if(data.Y[1, idx - 1] < data.Y[0, idx - 1])//down
				{
					if(data.Y[1, idx] > data.Y[0, idx])	
					{
						SetTradingData(idx, posIdx, true);//BUY
						posIdx++;
					}
				}
				else if(data.Y[1, idx - 1] > data.Y[0, idx - 1])//up
				{
					if(data.Y[1, idx] < data.Y[0, idx])	
					{
						SetTradingData(idx, negIdx, false);//SELL
						negIdx++;
					}
				}
			}
		}

		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="Renko_ConfigurePerSeriesAttributes"]/*' />
		protected internal override bool ConfigurePerSeriesAttributes()
		{
			// Legends are only set when the base configuration succeeded.
			bool bSuccess = base.ConfigurePerSeriesAttributes ();
			if (!bSuccess) return false;

			DravoTec.WinForms.Financial.Internal.IResourceProvider rm = OwnerChart;

			ConfigureBoxSeries(this.UpPointsSeries, rm.GetString("renko_series_legendUp"));
			ConfigureBoxSeries(this.DownPointsSeries, rm.GetString("renko_series_legendDown"));

			return true;
		}
	}
}
