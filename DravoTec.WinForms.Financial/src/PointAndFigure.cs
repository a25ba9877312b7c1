/*
 * Builds a point-and-figure chart on top of UpDownBox by turning one price series, or its high/low
 * pair, into alternating rising and falling columns counted in whole boxes, then drawing rising
 * columns as stacked crosses and falling ones as circles. RunChartAlgorith walks the data and
 * emits a column through the handler at each reversal and once at the end. AddNewPoint stores the
 * shared currentBoxCount and widens lowVisibleValue/highVisibleValue, which ScaleResize uses to
 * stretch the Y axis and align its steps to the box size. Pens live from PaintBeforeDefault to
 * PaintAfterDefault, and DrawOneBox caches one pixel box height per paint in boxHeight.
 */
using System;
using System.Text;
using System.ComponentModel;
using System.Drawing;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Represents a chart gallery that includes <see cref="FinancialChartGallery.PointAndFigure"/> gallery.
	/// </summary>
	[System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public sealed class PointAndFigure : UpDownBox
	{
		#region Constants
		private const double DefaultBoxSize = 2.0;
		private const bool DefaultPercentualBox = false;
		private const int DefaultReversalAmount = 1;
		private const bool DefaultRectangularMarkers = true;
		private const int DefaultLineWidth = 2;
		/// <summary>
		/// Rectangles wider than this many pixels use the full series pens; narrower ones use
		/// 1-pixel pens unless the user set a line width.
		/// </summary>
		private const int ThickPenMinWidth = 10;
		/// <summary>
		/// A main, high or low value equal to this is skipped by RunChartAlgorith.
		/// </summary>
		private const double HiddenValue = 1e108;
		#endregion Constants

		#region Gallery
		/// <summary>
		/// Returns the bitmap of the point and figure chart gallery.
		/// </summary>
		/// <returns>System.Drawing.Bitmap</returns>
		protected internal override Bitmap GetGalleryBitmap()
		{
			return DrawingHelpers.LoadImageResource("PointAndFigure");
		}

		/// <summary>
		/// Returns the text to be used as the point and figure chart gallery description.
		/// </summary>
		/// <returns>An array with one string.</returns>
		protected internal override string[] GetGalleryString()
		{
			return new string[1] {((IResourceProvider)OwnerChart).GetString("pointandfigure_chart_name")};
		}

		/// <summary>
		/// Returns the point and figure chart gallery features.
		/// </summary>
		/// <param name="nGallery">The gallery type.</param>
		/// <returns></returns>
		protected internal override GalleryProp GetGalleryProperties(int nGallery)
		{
			return (GalleryProp)0x80817040L;
		}
		#endregion Gallery

		#region Serialization and defaults
		/// <summary>
		/// Serializes the chart.
		/// </summary>
		/// <param name="bSaving">True if saving the gallery settings.</param>
		/// <param name="pers">The serializer.</param>
		protected internal override void SerializeChart(bool bSaving, IPersistBase pers)
		{
			base.SerializeChart(bSaving, pers);
			// The key strings are the persisted format; renaming any of them stops previously
			// saved settings from loading.
			pers.Serialize("BoxSize", ref boxSize, 2.0);

			pers.Serialize("PercentualBox", ref percentualBox, false);
			pers.Serialize("ReversalAmount", ref reversalAmount, 1);
			pers.Serialize("RectangularMarkers", ref rectangularMarkers, true);
			pers.Serialize("CalcBoxSize", ref calcBoxSize, 0.0);
			pers.Serialize("HighVisVal", ref highVisibleValue, 0.0);
			pers.Serialize("LowVisVale", ref lowVisibleValue, 0.0);
			pers.Serialize("DrawShadows", ref drawShadows, true);

			// This flag is handled before UseHighLowPrices because on load its value decides
			// whether UseHighLowPrices is read at all.
			pers.Serialize("UserConfiguredUseHighLow", ref userConfiguredHighLow, false);
			if (userConfiguredHighLow) 
			{
				pers.Serialize("UseHighLowPrices", ref useHighLowPrices, false);
			}
			if (!bSaving) 
			{
				// Clearing this after a load lets UpdateHighLowAvailability derive the setting
				// from the data binding again.
				highLowResolved = false;
			}
		}

		/// <summary>
		/// Sets the default values for the gallery features.
		/// </summary>
		protected internal override void SetDefaults()
		{
			base.SetDefaults();         
			boxSize = 2.0;
			percentualBox = false;
			reversalAmount = 1;
			rectangularMarkers = true;
			// With both flags cleared, UseHighLowPrices again follows whether high and low series
			// data are bound.
			highLowResolved = userConfiguredHighLow = false;
			gridVisible = true;
			axisBoxed = true;
		}
		#endregion

		#region Utils
		/// <summary>
		/// Gets the data series to process.
		/// </summary>
		/// <returns>The data series to process.</returns>
		protected internal override GoodSourceDataFlags GetRequiredDataSeries()
		{
			// The UseHighLowPrices getter may first update the stored flag from the data binding.
			return UseHighLowPrices ? (GoodSourceDataFlags.Low | GoodSourceDataFlags.High) : base.GetRequiredDataSeries ();
		}

		internal override bool PaintBeforeDefault(IGraphicsEx gx, Rectangle pRect, bool printing, int nGallery, int nSubGallery)
		{
			bool result = base.PaintBeforeDefault(gx, pRect, printing, nGallery, nSubGallery);
			// Pens are rebuilt on every paint so changes to series colours or widths show up.
			DisposePens();
			CreatePens(false);
			// Clearing boxHeight makes DrawOneBox measure it again; while zoomed the height
			// measured earlier is kept.
			if (!OwnerChart.IsZoomed)
			{
				boxHeight = -1;
			}
			return result;
		}

		internal override bool PaintAfterDefault(IGraphicsEx gx, Rectangle pRect, bool printing, int nGallery, int nSubGallery)
		{
			bool result = base.PaintAfterDefault(gx, pRect, printing, nGallery, nSubGallery);
			if (!OwnerChart.IsZoomed)
			{
				boxHeight = -1;
			}
			DisposePens();
			return result;
		}
		#endregion

		#region Scale
		/// <summary>
		/// Processes the chart resize if needed.
		/// </summary>
		/// <param name="nGallery">The gallery type.</param>
		/// <param name="gx">The rendering context.</param>
		/// <param name="pRect">The client area to be recalculated.</param>
		/// <param name="printing">True if printing.</param>
		/// <returns>True if processed, false otherwise.</returns>
		protected internal override bool ScaleResize(int nGallery, IGraphicsEx gx, ref Rectangle pRect, bool printing)
		{
			bool r = base.ScaleResize(nGallery, gx, ref pRect, printing);
			// Guards against re-entry while the axis is being adjusted below.
			if (adjustingScale) 
			{
				return r;
			}
			Axis y = OwnerChart.AttachedChart.AxisY;
			adjustingScale = true;
			((IDualData)OwnerChart.AttachedChart).RecalculateScaleIfNeeded();
			// Example: box 2, lowVisibleValue 38 and highVisibleValue 46 give an axis covering at
			// least 36 to 48.
			y.Min = System.Math.Min(y.Min, lowVisibleValue - calcBoxSize);
			y.Max = System.Math.Max(y.Max, highVisibleValue + calcBoxSize);
			y.AutoScale = true;
			// Only negative steps are replaced. Example: Step -5 with box 2 sets MinorStep to -2
			// and Step to Ceiling(2.5)*2 = 6; Step -1.5 instead becomes -2.
			double step = System.Math.Abs(y.Step);
			if (y.Step < 0.0 && step <= calcBoxSize)
			{
				y.Step = -calcBoxSize;
			}
			else if (y.MinorStep < 0.0 && step > calcBoxSize)
			{
				y.MinorStep = -calcBoxSize;
				if (y.Step < 0.0)
				{
					y.Step = System.Math.Ceiling(step / calcBoxSize) * calcBoxSize;
				}
			}
			adjustingScale = false;
			return r;
		}
		#endregion

		#region Gridlines
		/// <summary>
		/// Saves chart information.
		/// </summary>
		/// <param name="chart">The chart.</param>
		protected internal override void SaveChartInfo(Chart chart)
		{
			base.SaveChartInfo(chart);
			// Captures the axis state so RestoreChartInfo can put it back before the base class
			// restores its own.
			AxisY axis = OwnerChart.AttachedChart.AxisY;
			savedGridVisible = axis.Grids.Major.Visible;
			savedAxisBoxed = (int)(axis.Style & AxisStyles.Boxed) != 0;
		}

		/// <summary>
		/// Restores chart information.
		/// </summary>
		/// <param name="chart">The chart.</param>
		protected internal override void RestoreChartInfo(Chart chart)
		{
			AxisY axis = OwnerChart.AttachedChart.AxisY;
			axis.Grids.Major.Visible = savedGridVisible;
			if (savedAxisBoxed)
			{
				axis.Style |= AxisStyles.Boxed;
			}
			else
			{
				axis.Style &= ~AxisStyles.Boxed;
			}
			base.RestoreChartInfo(chart);
		}

		/// <summary>
		/// Called before the gallery is activated / deactivated.
		/// </summary>
		/// <param name="bActivate">True if being activated, false otherwise.</param>
		protected internal override void PreProcessGallery(bool bActivate)
		{
			base.PreProcessGallery(bActivate);
			AxisY axis = OwnerChart.AttachedChart.AxisY;
			// On activation the gallery's own grid and boxed settings are applied; activation can
			// add the Boxed style but never removes it.
			if (bActivate)
			{
				if (axisBoxed)
				{
					axis.Style |= AxisStyles.Boxed;
				}
				axis.Grids.Major.Visible = gridVisible;
			}
			else
			{
				// On deactivation the user's current axis choices are kept so the next activation
				// reapplies them.
				gridVisible = axis.Grids.Major.Visible;
				axisBoxed = (int)(axis.Style & AxisStyles.Boxed) != 0;
			}
		}
		#endregion

		#region Series
		internal override bool AllowSeriesStyle(SeriesAttributes attributes, bool option)
		{
			// Picture markers are the only marker shape refused as a series style.
			return attributes.MarkerShape != MarkerShape.Picture;
		}

		internal override bool AllowSeriesValue(SeriesAttributes attributes, bool option)
		{
			// A series value counts as set when the width differs from the default of 2 or the
			// line style is serialized.
			if (attributes.Line.Width != DefaultLineWidth)
			{
				return true;
			}
			return attributes.Line.ShouldSerializeStyle();
		}

		/// <summary>
		/// Performs the trading analysis. The point and figure chart has none.
		/// </summary>
		protected internal override void DoTradingAnalysis()
		{
		}

		/// <summary>
		/// Configures the attributes of the up and down series.
		/// </summary>
		/// <returns>True if configured, false otherwise.</returns>
		protected internal override bool ConfigurePerSeriesAttributes()
		{
			// Nothing is changed when the base class could not configure the up and down series.
			if (!base.ConfigurePerSeriesAttributes())
			{
				return false;
			}
			IResourceProvider resources = OwnerChart;
			UpPointsSeries.Line.Width = (short)DefaultLineWidth;
			UpPointsSeries.InternalText = resources.GetString("pointandfigure_series_legendUp");
			// CreatePens later passes these pictures to ChangeJapanesePixels together with each
			// series colour.
			LoadSeriesAttributesPicture(UpPointsSeries, resources.GetBitmap("res.X.png"));
			DownPointsSeries.Line.Width = (short)DefaultLineWidth;
			DownPointsSeries.InternalText = resources.GetString("pointandfigure_series_legendDown");
			LoadSeriesAttributesPicture(DownPointsSeries, resources.GetBitmap("res.O.png"));
			return true;
		}
		#endregion Series

		#region Zoom
		internal override void OnRangeChanged(double min, double max)
		{
			base.OnRangeChanged(min, max);
			// During a range change the visible range follows the axis scroll view;
			// OnSelectionEnded restores the range saved here.
			savedLowVisibleValue = lowVisibleValue;
			savedHighVisibleValue = highVisibleValue;
			OwnerChart.AttachedChart.AxisY.GetScrollView(out lowVisibleValue, out highVisibleValue);
		}

		internal override void OnSelectionEnded()
		{
			base.OnSelectionEnded();
			lowVisibleValue = savedLowVisibleValue;
			highVisibleValue = savedHighVisibleValue;
		}
		#endregion Zoom

		#region members
		private bool gridVisible = true;
		private bool savedGridVisible = true;
		private bool axisBoxed = true;
		private bool savedAxisBoxed;
		private double boxSize = DefaultBoxSize;
		private bool percentualBox = DefaultPercentualBox;
		private int reversalAmount = DefaultReversalAmount;
		private bool rectangularMarkers = DefaultRectangularMarkers;
		private bool useHighLowPrices;
		private bool userConfiguredHighLow;
		private bool highLowResolved;
		private bool drawShadows = true;
		/// <summary>
		/// Box count of the column being built; AddNewPoint stores whatever value it holds when a
		/// column is emitted.
		/// </summary>
		private int currentBoxCount;
		/// <summary>
		/// Box size in value units, fixed for a whole run from the first valid value.
		/// </summary>
		private double calcBoxSize;
		/// <summary>
		/// Extreme start values, so the first column's Min/Max replaces them.
		/// </summary>
		private double lowVisibleValue = 2147483647.0;
		private double highVisibleValue = -2147483648.0;
		private double savedLowVisibleValue;
		private double savedHighVisibleValue;
		/// <summary>
		/// -1 means DrawOneBox has not yet measured a box height.
		/// </summary>
		private int boxHeight = -1;
		private Pen upPen;
		private Pen downPen;
		private Pen upThinPen;
		private Pen downThinPen;
		private Pen upShadowPen;
		private Pen downShadowPen;
		private int shadowOffset;
		private bool adjustingScale;

		/// <summary>
		/// Gets / sets the point and figure box size.
		/// </summary>
		[DefaultValue(2.0)]
		public double BoxSize 
		{
			get 
			{
				return boxSize;
			}
			set 
			{
				// Changing the box size reruns the chart algorithm; setting the same value does
				// nothing.
				if (boxSize != value) 
				{
					boxSize = value;
					RecalculateChart();
				}
			}
		}

		/// <summary>
		/// Gets / sets if a percentual box is used.
		/// </summary>
		[DefaultValue(false)]
		public bool IsPercentualBox 
		{
			get 
			{
				return percentualBox; 
			}
			set 
			{
				if (percentualBox != value) 
				{
					percentualBox = value;
					RecalculateChart();
				}
				return;
			}
		}

		/// <summary>
		/// Gets / sets if the markers are rectangular.
		/// </summary>
		[DefaultValue(true)]
		public bool IsRectangularMarker 
		{
			get 
			{
				return rectangularMarkers; 
			}
			set 
			{
				if (rectangularMarkers != value) 
				{
					rectangularMarkers = value;
					RepaintAmbient();
				}
			}
		}

		/// <summary>
		/// Gets / sets if the envelope (high and low prices) is used.
		/// </summary>
		public bool UseHighLowPrices 
		{
			get 
			{
				UpdateHighLowAvailability();
				return useHighLowPrices; 
			}
			set 
			{
				if (useHighLowPrices != value) 
				{
					useHighLowPrices = value;
					// Any real change marks the value as user-chosen, which stops automatic
					// detection and makes it serialized.
					userConfiguredHighLow = true;
					RecalculateChart();
				}
			}
		}

		/// <summary>
		/// Gets / sets if the shadow effect is enabled.
		/// </summary>
		[DefaultValue(true)]
		public bool DrawShadows 
		{
			get 
			{
				return drawShadows; 
			}
			set 
			{
				// Repaints even when the value is unchanged.
				drawShadows = value;
				RepaintAmbient();
			}
		}

		/// <summary>
		/// Returns a bool value indicating whether the <see cref="UseHighLowPrices"/> property should be serialized.
		/// </summary>
		/// <returns>A bool value indicating whether the <see cref="UseHighLowPrices"/> property should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeUseHighLowPrices() 
		{
			return userConfiguredHighLow;
		}

		internal void UpdateHighLowAvailability()
		{
			// Detection is skipped once the user has chosen a value or highLowResolved is set.
			if (userConfiguredHighLow || highLowResolved)
			{
				return;
			}
			useHighLowPrices = OwnerChart.DataBindingSettings.HasHighSeriesData && OwnerChart.DataBindingSettings.HasLowSeriesData;
		}
		#endregion members

		#region Main Algorithm
		internal double GetBoxSize(double value) 
		{
			if (IsPercentualBox) 
			{
				// Example: a 2 percent box on a first value of 50 gives 2*50/100 = 1.0.
				return BoxSize * value / 100.0;
			}
			return BoxSize;
		}

		/// <summary>
		/// Runs the chart algorithm.
		/// </summary>
		/// <param name="newpointFunc">The point function.</param>
		/// <returns>The number of columns produced.</returns>
		protected internal override int RunChartAlgorith(NewPointHandler newpointFunc)
		{
			double value, high, low;
			int index, boxes;
			// 0 = no direction yet, 1 = rising column, 2 = falling column
			int direction = 0;
			double iniValue = 0.0;
			double currentValue = 0.0;
			int lastIndex = 0;
			int pointIndex = 0;
			bool useHighLow = UseHighLowPrices;
			bool notify = newpointFunc != null;
			IFinancialSeries ds = OwnerChart.Renderer;
			IDataArray values = ds.Values;
			IDataArray xValues = ds.XValues;
			bool hasXValues = ds.HasXValues;
			int count = ds.ValueCount;
			// Returns zero columns when the series is not bound, or when high/low prices are
			// wanted and either series is missing.
			int series = OwnerChart.DataBindingSettings.GetSeriesIndex(DataSeries);
			int highSeries = series;
			int lowSeries = series;
			if (series == -1)
			{
				return 0;
			}
			if (useHighLow)
			{
				highSeries = OwnerChart.DataBindingSettings.HighSeries;
				lowSeries = OwnerChart.DataBindingSettings.LowSeries;
				if (highSeries == -1 || lowSeries == -1)
				{
					return 0;
				}
			}
			// index receives the position of the first valid value, or -1 when there is none.
			double first = CompactedFinancialData.FindFirstValid(values, series, count, out index);
			if (index == -1)
			{
				return 0;
			}
			currentBoxCount = 0;
			calcBoxSize = GetBoxSize(first);
			if (useHighLow)
			{
				// Looks for the first bar whose range spans at least reversalAmount boxes.
				// Example: box 2, reversal 1, first 50, high 55, low 49: boxes = int(6/2) = 3; 55
				// is farther from 50, so the column rises from 49 to 49+3*2 = 55 with a count of
				// 4.
				for (; index < count; index++)
				{
					high = values[highSeries, index];
					low = values[lowSeries, index];
					boxes = (int)(System.Math.Abs(high - low) / calcBoxSize);
					if (boxes < reversalAmount)
					{
						continue;
					}
					lastIndex = index;
					currentBoxCount = boxes + 1;
					if (System.Math.Abs(high - first) > System.Math.Abs(low - first))
					{
						direction = 1;
						iniValue = low;
						currentValue = iniValue + boxes * calcBoxSize;
					}
					else
					{
						direction = 2;
						iniValue = high;
						currentValue = iniValue - boxes * calcBoxSize;
					}
					break;
				}
				// No bar had a wide enough range, so no column is produced.
				if (index == count)
				{
					return 0;
				}
			}
			else
			{
				// With closing values only, the first column starts as one box at the first value
				// with no direction.
				iniValue = currentValue = first;
				currentBoxCount = 1;
			}

			// Resets the visible range so AddNewPoint rebuilds it from this run's columns.
			lowVisibleValue = 2147483647.0;
			highVisibleValue = -2147483648.0;
			// Continues after the starting bar; index++ skips the bar already used.
			for (index++; index < count; index++)
			{
				value = high = low = values[series, index];
				if (useHighLow)
				{
					high = values[highSeries, index];
					low = values[lowSeries, index];
				}
				if (value == HiddenValue || high == HiddenValue || low == HiddenValue)
				{
					continue;
				}
				// Each bar first tests the current direction and then the reversal, each at most
				// once; the first move ends the bar.
				bool moved = false;
				bool checkUp = direction != 2;
				bool checkDown = direction == 2;
				while (checkUp || checkDown)
				{
					if (checkUp)
					{
						// Extending or starting a column needs one whole box, a reversal needs
						// reversalAmount boxes. Example: falling at 40, box 2, reversal 3: high 45
						// gives 2 boxes and no move; high 47 gives 3, emits the falling column and
						// starts a rising one from 40 to 46.
						if (high > currentValue && (boxes = (int)((high - currentValue) / calcBoxSize)) > 0)
						{
							moved = direction != 2 || boxes >= reversalAmount;
							if (direction == 2 && boxes >= reversalAmount)
							{
								if (notify)
								{
									// The x value comes from the bar that last extended the
									// column, and only when the data has X values.
									newpointFunc(iniValue, currentValue, hasXValues, hasXValues ? xValues[0, lastIndex] : 0.0, lastIndex, pointIndex);
								}
								pointIndex++;
								// The new column starts at the value where the old one ended, and
								// its count restarts from zero.
								iniValue = currentValue;
								currentBoxCount = 0;
							}
							if (moved)
							{
								currentValue += boxes * calcBoxSize;
								direction = 1;
								lastIndex = index;
								currentBoxCount += boxes;
							}
						}
						if (moved)
						{
							break;
						}
						// After a failed upward test the downward test runs only when the column
						// is not already falling.
						checkUp = false;
						if (direction != 2)
						{
							checkDown = true;
						}
					}
					// Without a pending downward test the loop condition is false and the bar is
					// done.
					if (!checkDown)
					{
						continue;
					}
					// Mirror of the upward test, with rising as the direction that needs
					// reversalAmount boxes to turn.
					if (low < currentValue && (boxes = (int)((currentValue - low) / calcBoxSize)) > 0)
					{
						moved = direction != 1 || boxes >= reversalAmount;
						if (direction == 1 && boxes >= reversalAmount)
						{
							if (notify)
							{
								newpointFunc(iniValue, currentValue, hasXValues, hasXValues ? xValues[0, lastIndex] : 0.0, lastIndex, pointIndex);
							}
							pointIndex++;
							iniValue = currentValue;
							currentBoxCount = 0;
						}
						if (moved)
						{
							currentValue -= boxes * calcBoxSize;
							direction = 2;
							lastIndex = index;
							currentBoxCount += boxes;
						}
					}
					if (moved)
					{
						break;
					}
					checkDown = false;
					if (direction == 2)
					{
						checkUp = true;
					}
				}
			}
			// The last column is always emitted, so the result is the number of reversals plus
			// one.
			if (notify)
			{
				newpointFunc(iniValue, currentValue, hasXValues, hasXValues ? xValues[0, lastIndex] : 0.0, lastIndex, pointIndex);
			}
			pointIndex++;
			return pointIndex;
		}

		protected internal override void AddNewPoint(double iniValue, double Value, bool bUseXValue, double xValue, int originalDataIndex, int pointIndex)
		{
			double low;
			double high;
			base.AddNewPoint(iniValue, Value, bUseXValue, xValue, originalDataIndex, pointIndex);
			// Indexed by pointIndex, which DrawOneBox later reads as pms.m_currentPoint.
			BoxesCount[pointIndex] = currentBoxCount;
			if (Value > iniValue) 
			{
				high = Value;
				low = iniValue;
			}
			else 
			{
				high = iniValue;
				low = Value;
			}
			// Example: ini 40, value 46, box 2 widens the visible range to at least 38..46.
			low -= calcBoxSize;
			this.lowVisibleValue = System.Math.Min(this.lowVisibleValue, low);
			this.highVisibleValue = System.Math.Max(this.highVisibleValue, high);
		}
		#endregion Main Algorithm

		#region Pens
		internal void CreatePens(bool detecting)
		{
			upPen = DrawingHelpers.CreatePenFromSeries(UpPointsSeries, detecting);
			downPen = DrawingHelpers.CreatePenFromSeries(DownPointsSeries, detecting);
			// Thin pens are 1 pixel wide in the series colours.
			upThinPen = DrawingHelpers.CreatePen(upPen.Color, 1f);
			downThinPen = DrawingHelpers.CreatePen(downPen.Color, 1f);
			shadowOffset = DrawingHelpers.ClampToMinimumOne(UpPointsSeries.Line.Width, DownPointsSeries.Line.Width);
			Color shadowColor = DrawingHelpers.PickDistinctColor(OwnerChart.AttachedChart.BackColor, UpPointsSeries.Color, DownPointsSeries.Color);
			// Both shadow pens share one colour, each matching its series line width.
			upShadowPen = DrawingHelpers.CreatePen(shadowColor, (float)UpPointsSeries.Line.Width);
			downShadowPen = DrawingHelpers.CreatePen(shadowColor, (float)DownPointsSeries.Line.Width);
			ChangeJapanesePixels((Bitmap)DownPointsSeries.Picture, DownPointsSeries.Color);
			ChangeJapanesePixels((Bitmap)UpPointsSeries.Picture, UpPointsSeries.Color);
		}

		internal void DisposePens()
		{
			DrawingHelpers.DisposePen(ref upPen);
			DrawingHelpers.DisposePen(ref upThinPen);
			DrawingHelpers.DisposePen(ref downPen);
			DrawingHelpers.DisposePen(ref downThinPen);
			DrawingHelpers.DisposePen(ref upShadowPen);
			DrawingHelpers.DisposePen(ref downShadowPen);
		}
		#endregion

		#region PointAndFigure PaintMarker
		internal void DrawCircle(PaintMarkBase pms, Rectangle rect, Pen pen, Pen shadowPen, int offset)
		{
			DrawCircle(pms, pen, shadowPen, rect.Left, rect.Top, rect.Width, rect.Height, offset);
		}

		internal void DrawCircle(PaintMarkBase pms, Pen pen, Pen shadowPen, int x, int y, int width, int height, int offset)
		{
			// Shadows are left out in detection passes and when the offset is 0.
			bool shadow = !pms.m_bDetecting && offset > 0;
			if (shadow)
			{
				// Each ellipse is drawn twice, one pixel apart horizontally, to thicken the
				// stroke; the final ellipse is drawn last so the main stroke lies over the shadow.
				pms.m_gx.DrawEllipse(shadowPen, x + 1 + offset, y + offset, width, height);
			}
			pms.m_gx.DrawEllipse(pen, x, y, width, height);
			pms.m_gx.DrawEllipse(pen, x + 1, y, width, height);
			if (shadow)
			{
				pms.m_gx.DrawEllipse(shadowPen, x + offset, y + offset, width, height);
			}
			pms.m_gx.DrawEllipse(pen, x, y, width, height);
		}

		internal void DrawCross(PaintMarkBase pms, Rectangle rect, Pen pen, Pen shadowPen, int offset)
		{
			if (!pms.m_bDetecting && offset > 0)
			{
				// Shadow diagonals are drawn first so the main strokes cover them.
				pms.m_gx.DrawLine(shadowPen, rect.Left + offset, rect.Top, rect.Right + offset, rect.Bottom);
				pms.m_gx.DrawLine(shadowPen, rect.Left + offset, rect.Bottom + offset, rect.Right + offset, rect.Top + offset);
			}
			// Each diagonal is drawn three times, shifted by one pixel, to thicken the cross.
			pms.m_gx.DrawLine(pen, rect.Left, rect.Top, rect.Right, rect.Bottom);
			pms.m_gx.DrawLine(pen, rect.Left - 1, rect.Top, rect.Right + 1, rect.Bottom);
			pms.m_gx.DrawLine(pen, rect.Left + 1, rect.Top, rect.Right - 1, rect.Bottom);
			pms.m_gx.DrawLine(pen, rect.Left, rect.Bottom, rect.Right, rect.Top);
			pms.m_gx.DrawLine(pen, rect.Left - 1, rect.Bottom, rect.Right + 1, rect.Top);
			pms.m_gx.DrawLine(pen, rect.Left + 1, rect.Bottom, rect.Right - 1, rect.Top);
		}

		/// <summary>
		/// Draws a single box.
		/// </summary>
		/// <param name="pms">The marker</param>
		/// <param name="x">The x coordinate</param>
		/// <param name="yIni">The initial y coordinate</param>
		/// <param name="yValue">The value y coordinate</param>
		/// <param name="nBarWidth">The width of the box</param>
		/// <returns>True if processed, false otherwise.</returns>
		protected internal override bool DrawOneBox(PaintMarkBase pms, int x, int yIni, int yValue, int nBarWidth)
		{
			// Pens are created on demand when no paint pass has created them yet.
			if (upPen == null)
			{
				CreatePens(pms.m_bDetecting);
			}
			// Pixel Y grows downwards, so a start pixel below the value pixel means a rising
			// column.
			bool isUp = yIni > yValue;
			int boxes = BoxesCount[pms.m_currentPoint];
			if (boxes == 0)
			{
				return false;
			}
			// The rectangle starts at the upper pixel; its height is set once the box height is
			// known.
			Rectangle rectangle = new Rectangle(x, isUp ? yValue : yIni, nBarWidth, 0);
			AxisY axisY = OwnerChart.AttachedChart.AxisY;
			var topValue = axisY.PixelToValue(rectangle.Y);
			// Falling columns after the first start one box below their initial value, the value
			// where the previous rising column ended.
			if (!isUp && pms.m_currentPoint > 0)
			{
				topValue -= this.calcBoxSize;
				rectangle.Y = (int)axisY.ValueToPixel(topValue);
			}
			// Example: 50 pixels for 4 boxes gives 12 pixels per box and a remainder of 2, spread
			// one pixel each over the first two steps.
			int height = System.Math.Abs(yIni - yValue);
			int pixelsPerBox = height / boxes;
			int remainder = height - pixelsPerBox * boxes;
			// The first column drawn in a paint fixes the box height for every later column; for a
			// falling column outside zoom one extra box of pixels is added and the remainder
			// dropped.
			if (this.boxHeight == -1)
			{
				if (!isUp && !OwnerChart.IsZoomed)
				{
					var lowerValue = topValue - this.calcBoxSize;
					var boxPixels = (int)axisY.ValueToPixel(lowerValue) - rectangle.Y;
					pixelsPerBox = (height + boxPixels) / boxes;
					remainder = 0;
				}
				this.boxHeight = pixelsPerBox;
			}
			rectangle.Height = this.boxHeight;
			if (OwnerChart.IsZoomed)
			{
				// When zoomed, only as many boxes are drawn as fit in the column's pixel height.
				boxes = System.Math.Min(boxes, System.Math.Abs(yIni - yValue) / this.boxHeight);
			}
			// Example: bar width 20 and box height 12 move X right by 4 and narrow the marker to
			// 12, so it is square.
			if (this.rectangularMarkers && nBarWidth > rectangle.Height)
			{
				rectangle.X += (nBarWidth - rectangle.Height) / 2;
				rectangle.Width = this.boxHeight;
			}
			// Shrinking by one pixel on each side leaves a gap between neighbouring markers.
			rectangle.Inflate(-1, -1);
			Pen pen = null;
			int offset = 0;
			if (isUp)
			{
				// The full pen, and with it the shadow, is used only for wide markers or when the
				// user set the line width.
				if (rectangle.Width > ThickPenMinWidth || UpPointsSeries.Line.ShouldSerializeWidth())
				{
					pen = this.upPen;
					if (this.drawShadows)
					{
						offset = this.shadowOffset;
					}
				}
				else
				{
					pen = this.upThinPen;
				}
			}
			else if (rectangle.Width > ThickPenMinWidth || DownPointsSeries.Line.ShouldSerializeWidth())
			{
				pen = this.downPen;
				if (this.drawShadows)
				{
					offset = this.shadowOffset;
				}
			}
			else
			{
				pen = this.downThinPen;
			}
			bool disposePen = false;
			// In highlight mode, when DimOrHighlight returns true a temporary pen in the attribute
			// colour, without shadow, replaces the chosen pen and is disposed after the loop.
			if ((pms.m_modeHighlight & GalleryMode.Highlight) != 0)
			{
				var attributes = OwnerChart.Container.GetAttributesBase(isUp ? 0 : 1, pms.m_currentPoint, null);
				pms.m_attributesThis = attributes;
				if (pms.DimOrHighlight(isUp ? 0 : 1, pms.m_currentPoint, false))
				{
					pen = new Pen(attributes.color, pen.Width);
					offset = 0;
					disposePen = true;
				}
				else
				{
					pms.m_highlightManager.ApplyHighlight(attributes);
				}
			}
			int box = 0;
			// Drawing stops at the first box that would reach below the plot area.
			while (box < boxes)
			{
				int bottom = rectangle.Y + rectangle.Height;
				Rectangle plotArea = OwnerChart.Container.PlotArea;
				if (bottom > plotArea.Bottom)
				{
					break;
				}
				// Detection passes fill the whole box in black instead of drawing the marker
				// strokes.
				if (pms.m_bDetecting)
				{
					pms.m_gx.DrawRectangle(Pens.Black, rectangle);
					pms.m_gx.FillRectangle(Brushes.Black, rectangle);
				}
				else if (isUp)
				{
					this.DrawCross(pms, rectangle, pen, this.upShadowPen, offset);
				}
				else
				{
					this.DrawCircle(pms, rectangle, pen, this.downShadowPen, offset);
				}
				// After Inflate the rectangle height is boxHeight-2, so each step is boxHeight
				// pixels, plus one while remainder lasts; boxHeight 12 gives steps of 12 or 13.
				rectangle.Y += rectangle.Height + (remainder > 0 ? 1 : 0) + 2;
				if (remainder > 0)
				{
					remainder--;
				}
				box++;
			}
			if (disposePen && pen != null)
			{
				pen.Dispose();
			}
			if (pms.m_bDetecting)
			{
				// Resets the cached height after detection so the next pass measures it again.
				if (!OwnerChart.IsZoomed)
				{
					boxHeight = -1;
				}
				if (pms.DetectCheck())
				{
					// A hit reports series 0 for a rising column and 1 for a falling one.
					pms.m_currentSeries = yIni > yValue ? 0 : 1;
					return true;
				}
			}
			return false;
		}
		#endregion PointAndFigure PaintMarker
	}
}
