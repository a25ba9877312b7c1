/*
 * Builds a line-break chart from one bound series. It draws a new line each time a value closes
 * beyond the newest line in the current direction. It draws a reversal line only when a value
 * passes the far end of the line in slot 0 of a window of up to BreakDays lines. Lines go to a
 * point handler as start and end values and are counted. BreakDays is serialized with its default
 * and recalculates the chart when changed. DoTradingAnalysis marks signals where a run longer than
 * BreakDays is followed by two opposite lines.
 */
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <include file='help-en/Financial.doc.xml' path='helpstrings/class[@rname="ThreeLineBreak Class"]/*' />
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public sealed class ThreeLineBreak : UpDownBox
	{
		/// <summary>
		/// Default window length: how many recent lines the reversal test looks back over.
		/// </summary>
		private const int c_iBreakDays = 3;

		private int m_breakDays = c_iBreakDays;

		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_GetGalleryBitmap"]/*' />
		protected internal override Bitmap GetGalleryBitmap()
		{
			return DravoTec.WinForms.Financial.Internal.DrawingHelpers.LoadImageResource("ThreeLineBreak");
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_GetGalleryString"]/*' />
		protected internal override string[] GetGalleryString()
		{
			return new string[] { ((DravoTec.WinForms.Financial.Internal.IResourceProvider)OwnerChart).GetString("threelinebreak_chart_name") };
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
			m_breakDays = c_iBreakDays;
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_SerializeChart"]/*' />
		protected internal override void SerializeChart(bool bSaving, DravoTec.WinForms.Internal.IPersistBase pers)
		{
			base.SerializeChart(bSaving, pers);
			pers.Serialize("BreakDays", ref m_breakDays, c_iBreakDays);
		}
		internal override bool AllowSeriesAttribute(SeriesAttributes attr, bool allow)
		{
			return ShouldSerializeBoxSeriesBorder(attr);
		}

		/// <include file='help-en/Financial.doc.xml' path='helpstrings/property[@rname="Color_BreakDays"]/*' />
		[DefaultValue(c_iBreakDays)]
		public int BreakDays 
		{
			get { return m_breakDays; }
			set 
			{
				if(m_breakDays != value)
				{
					m_breakDays = value;
					RecalculateChart();
				}
			}
		}

				
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/ChartAlgoritm[@name="ThreeLineBreak"]/*' />
		protected internal override int RunChartAlgorith(NewPointHandler newpointFunc)
		{
			int idx = 0;
			int lineIdx = 0;
			int boxCount = 0;
			bool bDown = false;
			// Window of the last lines. upValues holds each line's low end and downValues its high
			// end, whatever the direction; lineIdx points at the newest. BreakDays must be at
			// least 1 for slot 0 to exist.
			double[]	upValues		= new double[m_breakDays];//save to use after appostrofary
			double[]	downValues		= new double[m_breakDays];

			double xValue = Data.Hidden;
	#region Get Data
			IFinancialSeries series		= OwnerChart.Renderer;
			IDataArray pointDataArray	= series.Values;
			IDataArray fillValueArray	= series.XValues;
			bool		useXValues	= series.HasXValues;
			int			pointsCount	= series.ValueCount;
			int			bindedIdx	= OwnerChart.DataBindingSettings.GetSeriesIndex(DataSeries);
			bool		noHandler	= (newpointFunc == null);

			xValue = CompactedFinancialData.FindFirstValid(pointDataArray, bindedIdx, pointsCount, out idx);


	#endregion

			if (idx == -1)
				return 0;

			// Data.Hidden in upValues[0] means no first line has been drawn yet.
			upValues[0] = Data.Hidden;
			for (idx++; idx < pointsCount; idx++ )
			{
				double dataVal = pointDataArray[bindedIdx,idx];
				if (dataVal == Data.Hidden)
					continue;

		#region Packing Data
				// The first line runs from the first valid value to the first later value that
				// differs from it; equal values are skipped.
				if(upValues[0] == Data.Hidden)
				{
					if(xValue == dataVal)
						continue;
					if(xValue < dataVal)//up
					{
						upValues[0] = xValue;
						downValues[0] = dataVal;
						bDown = false;
					}
					else//down
					{
						downValues[0] = xValue;
						upValues[0] = dataVal;
						bDown = true;
					}
					lineIdx = 0;
					if(!noHandler)
						newpointFunc(xValue, dataVal, useXValues, useXValues ? fillValueArray[0, idx]:0, idx, boxCount);
					boxCount++;
					continue;
				}

				// Falling: a close below the newest low extends the trend, and a close above the
				// high of slot 0 reverses it. A value in between draws nothing.
				if(bDown)
				{
					if(dataVal < upValues[lineIdx])
					{
						if(lineIdx != m_breakDays - 1)
						{
							downValues[lineIdx + 1] = upValues[lineIdx];
							upValues[lineIdx + 1] = dataVal;
							++lineIdx;
						}
						else
						{
							// Window full: both arrays shift by one. The new high is shifted in
							// before upValues moves, because it must read the previous newest low.
							Appostrofary(downValues, upValues[lineIdx]);
							Appostrofary(upValues, dataVal);
						}
						if(!noHandler)
							newpointFunc(downValues[lineIdx], upValues[lineIdx], useXValues, useXValues ? fillValueArray[0, idx]:0, idx, boxCount);
						boxCount++;
					}
					else if(dataVal > downValues[0])
					{
						if(m_breakDays > 1)
						{
							// After a reversal, slot 0 keeps the last falling line and slot 1
							// holds the new rising line, which starts at that line's high; the
							// next reversal test compares against slot 0.
							downValues[0] = downValues[lineIdx];
							upValues[0] = upValues[lineIdx];
							upValues[1] = downValues[lineIdx];
							downValues[1] = dataVal;
							lineIdx = 1;
						}
						else
						{
							// With a one-line window, the reversal line replaces slot 0 and starts
							// at the old line's high.
							upValues[0] = downValues[lineIdx];
							downValues[0] = dataVal;
							lineIdx = 0;
						}
						bDown = false;
						if(!noHandler)
							newpointFunc(upValues[lineIdx], downValues[lineIdx], useXValues, useXValues ? fillValueArray[0, idx]:0, idx, boxCount);
						boxCount++;
					}
				}
				else
				{
					if(dataVal > downValues[lineIdx])
					{
						if(lineIdx != m_breakDays - 1)
						{
							upValues[lineIdx + 1] = downValues[lineIdx];
							downValues[lineIdx + 1] = dataVal;
							++lineIdx;
						}
						else
						{
							Appostrofary(upValues, downValues[lineIdx]);
							Appostrofary(downValues, dataVal);
						}
						if(!noHandler)
							newpointFunc(upValues[lineIdx], downValues[lineIdx], useXValues, useXValues ? fillValueArray[0, idx]:0, idx, boxCount);
						boxCount++;
					}
					else if(dataVal < upValues[0])
					{
						if(m_breakDays > 1)
						{
							upValues[0] = upValues[lineIdx];
							downValues[0] = downValues[lineIdx];
							downValues[1] = upValues[lineIdx];
							upValues[1] = dataVal;
							lineIdx = 1;
						}
						else
						{
							downValues[0] = upValues[lineIdx];
							upValues[0] = dataVal;
							lineIdx = 0;
						}
						bDown = true;
						if(!noHandler)
							newpointFunc(downValues[lineIdx], upValues[lineIdx], useXValues, useXValues ? fillValueArray[0, idx]:0, idx, boxCount);
						boxCount++;
					}
				}
		#endregion

			}
			return boxCount;
		}
		/// <summary>
		/// Drops the oldest entry, moves the rest one slot toward index 0 and stores the new value
		/// in the last slot; it is only called when all BreakDays slots are in use.
		/// </summary>
		void Appostrofary (double[] buf, double newpoint)
		{
			for(int i = 0; i < m_breakDays - 1; ++i)
			{
				buf[i] = buf[i + 1];
			}
			buf[m_breakDays - 1] = newpoint;
		}

		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_DoTradingAnalysis"]/*' />
		protected internal override void DoTradingAnalysis()
		{
			// count is the length of the current run. Y[1] above Y[0] is read as rising; a tie
			// counts as falling during a rising run and as rising during a falling run. When a run
			// grows past BreakDays and the next two lines both go the other way, a signal is set
			// on the first of them. The loop stops two short of the end so that idx + 2 stays in
			// range.
			base.DoTradingAnalysis();

			IDataEx data = OwnerChart.Renderer.ChartData;
			int negIdx = 1;
			int posIdx = 1;
			int count = 1;
			bool isUp = data.Y[1,0] > data.Y[0,0];

			for(int idx = 1; idx < data.Points - 2; ++idx)
			{
				if(isUp)
				{
					if(data.Y[1, idx] > data.Y[0, idx])//up
					{
						count++;
						if((count > m_breakDays) &&
							(data.Y[1, idx + 1] < data.Y[0, idx + 1]) &&
							(data.Y[1, idx + 2] < data.Y[0, idx + 2]))
						{
							SetTradingData(idx + 1, negIdx, false);//SELL
							negIdx++;
						}
					}
					else
					{
						// A change of direction starts a new run of one line without testing for a
						// signal.
						count = 1;
						isUp = false;
					}
				}
				else
				{
					if(data.Y[1, idx] < data.Y[0, idx])//down
					{
						count++;
						if((count > m_breakDays) &&
							(data.Y[1, idx + 1] > data.Y[0, idx + 1]) &&
							(data.Y[1, idx + 2] > data.Y[0, idx + 2]))
						{
							SetTradingData(idx + 1, posIdx, true);//BUY
							posIdx++;
						}
					}
					else
					{
						count = 1;
						isUp = true;
					}
				}
			}
		}
		/// <include file='help-en/Financial.doc.xml' path='helpstrings/default[@rname="ThreeLineBreak_ConfigurePerSeriesAttributes"]/*' />
		protected internal override bool ConfigurePerSeriesAttributes()
		{
			bool bSuccess = base.ConfigurePerSeriesAttributes ();
			if (!bSuccess) return false;

			// Legends are only set when the base configuration succeeded.
			DravoTec.WinForms.Financial.Internal.IResourceProvider rm = OwnerChart;

			ConfigureBoxSeries(this.UpPointsSeries, rm.GetString("threelinebreak_series_legendUp"));
			ConfigureBoxSeries(this.DownPointsSeries, rm.GetString("threelinebreak_series_legendDown"));

			return true;
		}

	}
}
