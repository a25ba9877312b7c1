/*
 * Adapts a chart's dual data source into a financial series and makes it ready for open, high,
 * low, close and volume charts. The constructor puts CompactBySeries in place of the raw Y array's
 * compaction formula, so each bound series is merged with its own rule. Every IFinancialSeries
 * getter first calls PrepareCompaction, which does its work only while IsCompactionPending is set.
 * When IntraDay is enabled, that call copies the points into new arrays padded with extra time
 * slots up to the market close, and the getters then read those arrays.
 */
using System;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using Globalization = System.Globalization;

namespace DravoTec.WinForms.Financial
{
	internal class CompactedFinancialData : IFinancialSeries
	{
		/// <summary>
		/// Sentinel for a missing value: lookups and max-change tracking skip any value exactly
		/// equal to it.
		/// </summary>
		private const double Hidden = 1e108;

		internal IDualData Source;
		internal DataBindingSettings BindingSettings;
		internal bool IsCompactionPending;
		internal SeriesAttributesCollection CachedSeriesAttributes;
		internal CompactFormulaHandler OriginalCompactFormula;

		internal DravoTec.WinForms.Internal.IDataArrayEx CompactedValues, CompactedDates;

		internal CompressionSettings Compression;
		internal IntraDaySettings IntraDay;

		private int pointCount;
		private bool compactionReady;
		internal double maxRange;
		internal double maxRatio;

		private Globalization.CultureInfo culture;
		internal CompactedFinancialData(IDualData dd, DataBindingSettings bs, CompressionSettings comp, IntraDaySettings id, Globalization.CultureInfo ci)
		{
			Source = dd;
			BindingSettings = bs;
			Compression = comp;
			IntraDay = id;
			culture = ci;
			BindingSettings.ChartData = this;
			// Saved so RestoreCompactFormula can put the previous handler back.
			OriginalCompactFormula = Source.RawData.Y.CompactFormula;
			Source.RawData.Y.CompactFormula = new CompactFormulaHandler(CompactBySeries);
			IsCompactionPending = true;
		}

		internal void RestoreCompactFormula()
		{
			if (OriginalCompactFormula != null)
				Source.RawData.Y.CompactFormula = OriginalCompactFormula;
		}

		internal Globalization.CultureInfo GetCulture()
		{
			return culture;
		}

		internal void SetCulture(Globalization.CultureInfo value)
		{
			culture = value;
		}

		internal void PrepareCompaction()
		{
			if (!IsCompactionPending)
				return;
			IsCompactionPending = false;
			IDataEx data = EffectiveData;
			// Runs only once per MarkCompactionPending call. Resetting maxRatio and maxRange to
			// zero makes MaxRatio and GetMaxRange recompute them on their next read.
			Compression.Step = data.CompactedBy;

			if (IntraDay.Enabled)
			{
				compactionReady = false;
				CompactIntraDay();
			}
			maxRatio = maxRange = 0;
		}

		void UpdateMaxChange(int index)
		{
			// Compares the close at index with the close at index-1, so index 0 has nothing to
			// compare. For closes 50 then 52, d is 2, maxRange becomes at least 2 and maxRatio at
			// least 0.04.
			if (index < 1)
				return;
			IDataArray values = ((IFinancialSeries)this).Values as DravoTec.WinForms.Internal.IDataArrayEx;
			int s = BindingSettings.CloseSeries;
			if (s == -1)
				return;
			double close = values[s, index];
			double previousClose = values[s, index - 1];
			if (close == Hidden)
				return;
			if (previousClose == Hidden)
				return;
			double d = Math.Abs(close - previousClose);
			maxRange = Math.Max(d, maxRange);
			maxRatio = Math.Max(d / previousClose, maxRatio);
		}

		void ComputeMaxChange()
		{
			IFinancialSeries series = this;
			IDataArray v = series.XValues;
			int s = 0;
			int p = series.ValueCount;
			if (v.HasData)
			{
				// Starts after the first non-Hidden X value in series 0. If none is found, s is -1
				// and the loop starts at 0, which UpdateMaxChange ignores.
				FindFirstValid(v, 0, p, out s);
			}
			for (int i = s + 1; i < p; i++)
			{
				UpdateMaxChange(i);
			}
		}

		/// <summary>
		/// Both bounds are inclusive, matching the first and last arguments CompactBySeries
		/// receives.
		/// </summary>
		static double Sum(IDataArray y, int s, int start, int end)
		{
			double sum = 0;
			for (int i = start; i <= end; i++)
				sum += y[s, i];
			return sum;
		}

		internal CompactFormulaHandler GetCompactFormula()
		{
			return new CompactFormulaHandler(CompactBySeries);
		}

		void CompactIntraDay()
		{
			IDataEx data = EffectiveData;
			IDataArray dates = data.X;
			if (compactionReady)
				return;
			if (!dates.HasData)
				return;

			int series = data.Series;
			int points = data.Points;
			double lastDate = dates[0, points - 1];
			double firstDate = dates[0, 0];
			// The integer part of a date is its day, so different whole parts mean the data spans
			// more than one day.
			if ((int)lastDate - (int)firstDate != 0)
				IntraDay.IntraDayType = IntraDayType.MultipleDay;

			// Close time is the last date's day plus the market close offset. For lastDate 10.5,
			// close offset 0.75 and Step 0.05, remaining is 0.25 and extra is 5 slots. Math.Round
			// here rounds halves to even.
			double closeTime = (int)lastDate + IntraDay.CustomMarketCloseTime;
			double remaining = closeTime - lastDate;
			// If the last date is already past the close, remaining is negative and no slots are
			// added.
			int extra = Math.Max(0, (int)Math.Round(remaining / IntraDay.Step, 0));
			pointCount = points + extra;

			IDataEx target = ChartData;
			target.Series = series;
			target.Points = pointCount;
			CompactedValues = CreateDataArray(target, series, pointCount);
			CompactedDates = CreateDataArrayView(target, series, pointCount);
			IDataArray values = data.Y;
			IDataArray newValues = CompactedValues;
			IDataArray newDates = CompactedDates;

			// Copied points keep their values and dates. Padding points get only a date, one Step
			// after the previous one, written to row 0.
			for (int i = 0; i < pointCount; i++)
			{
				if (i >= points)
				{
					newDates[0, i] = lastDate + (i - points + 1) * IntraDay.Step;
				}
				else
				{
					for (int s = 0; s < series; s++)
						newValues[s, i] = values[s, i];
					newDates[0, i] = dates[0, i];
				}
			}
			compactionReady = true;
		}

		private bool IsIntraDayActive
		{
			// CompactedValues stays null until CompactIntraDay has built the padded arrays, so the
			// getters fall back to EffectiveData before then.
			get { return IntraDay.Enabled && CompactedValues != null; }
		}

		int IFinancialSeries.ValueCount
		{
			get
			{
				PrepareCompaction();
				if (IsIntraDayActive)
					return pointCount;
				return EffectiveData.Points;
			}
		}
		int IFinancialSeries.LabelCount
		{
			get
			{
				PrepareCompaction();
				return EffectiveData.Series;
			}
		}
		IDataArray IFinancialSeries.Values
		{
			get
			{
				PrepareCompaction();
				if (IsIntraDayActive)
					return CompactedValues;
				return EffectiveData.Y;
			}
		}
		IDataArray IFinancialSeries.XValues
		{
			get
			{
				PrepareCompaction();
				if (IsIntraDayActive)
					return CompactedDates;
				return EffectiveData.X;
			}
		}
		bool IFinancialSeries.HasXValues
		{
			get { return ((IFinancialSeries)this).XValues.HasData; }
		}
		/// <summary>
		/// Chooses the merge rule from the series' bound role: low takes the minimum, high the
		/// maximum, open the first value, volume the sum, and any other series (close included) the
		/// last value. If one index is bound to several roles, the first match in this order wins.
		/// </summary>
		double CompactBySeries(IDataArray array, int series, int first, int last)
		{
			double v;
			if (series == BindingSettings.LowSeries)
				v = CompactFormulas.Min(array, series, first, last);
			else if (series == BindingSettings.HighSeries)
				v = CompactFormulas.Max(array, series, first, last);
			else if (series == BindingSettings.OpenSeries)
				v = CompactFormulas.First(array, series, first, last);
			else if (series == BindingSettings.VolumeSeries)
				v = Sum(array, series, first, last);
			else
				v = CompactFormulas.Last(array, series, first, last);
			return v;
		}
		DravoTec.WinForms.Internal.ILabelCollection IFinancialSeries.Labels()
		{
			return Source.RawData.GetSeriesAttributes();
		}
		/// <summary>
		/// Scans series s forward over the first p points. It returns the first non-Hidden value
		/// and sets idx to its position, or returns Hidden and sets idx to -1.
		/// </summary>
		internal static double FindFirstValid(IDataArray array, int s, int p, out int idx)
		{
			idx = -1;
			if (array != null)
			{
				for (int i = 0; i < p; i++)
				{
					double val;
					if ((val = array[s, i]) != Hidden)
					{
						idx = i;
						return val;
					}
				}
			}
			return Hidden;
		}
		/// <summary>
		/// Scans backward from end-1, so the value at end itself is never checked.
		/// </summary>
		internal static double FindLastValid(IDataArray array, int s, int end, out int idx)
		{
			if (array != null && s >= 0 && end > 0)
			{
				for (int i = end - 1; i >= 0; i--)
				{
					double val;
					if ((val = array[s, i]) != Hidden)
					{
						idx = i;
						return val;
					}
				}
			}
			idx = -1;
			return Hidden;
		}
		/// <summary>
		/// Change from the last valid value before i to the value at i, rounded to p decimals. For
		/// values 10, Hidden, 12.3456 with i=2 and p=2, base_val is 10 and the result is 2.35. It
		/// returns Hidden if either value is missing.
		/// </summary>
		internal static double GetRoundedChange(IDataArray array, int s, int i, int p, out double val, out double base_val)
		{
			base_val = val = Hidden;
			if (array != null)
			{
				int index;
				if (s >= 0 && i >= 0)
				{
					val = array[s, i];
					base_val = FindLastValid(array, s, i, out index);
					if (val != Hidden && base_val != Hidden)
					{
						return Math.Round(val - base_val, p);
					}
				}
			}
			return Hidden;
		}
		internal static void ClearData(IDataEx data)
		{
			data.Clear();
		}
		internal void MarkCompactionPending()
		{
			IsCompactionPending = true;
		}
		internal IDataEx ChartData
		{
			get { return Source.Data; }
		}
		/// <summary>
		/// Uses the raw data's compacted copy only when compaction is on and that copy exists.
		/// </summary>
		internal IDataEx EffectiveData
		{
			get
			{
				IDataEx d = Source.RawData;
				if (d.Compacted && d.CompactedData != null)
					return d.CompactedData;
				else
					return d;
			}
		}

		/// <summary>
		/// Reads the attributes once and keeps them until SetDualData clears the cache.
		/// </summary>
		internal SeriesAttributesCollection GetCachedSeriesAttributes()
		{
			if (CachedSeriesAttributes != null)
				return CachedSeriesAttributes;
			CachedSeriesAttributes = ChartData.GetSeriesAttributes();
			return CachedSeriesAttributes;
		}

		internal SeriesAttributesCollection GetEffectiveSeriesAttributes()
		{
			return EffectiveData.GetSeriesAttributes();
		}

		internal DravoTec.WinForms.Internal.ILabelCollection GetRawLabels()
		{
			return ChartData.GetSeriesAttributes();
		}

		internal double MaxRatio
		{
			get
			{
				// Zero marks the value as not yet computed. If no close changes, the scan runs
				// again on every read.
				if (maxRatio == 0)
					ComputeMaxChange();
				return maxRatio;
			}
		}

		internal double GetMaxRange()
		{
			if (maxRange == 0)
				ComputeMaxChange();
			return maxRange;
		}

		internal void EnableDualData()
		{
			SetDualData(true);
		}
		internal void DisableDualData()
		{
			SetDualData(false);
		}
		internal void SetDualData(bool dd)
		{
			Source.DualData = dd;
			// Clears the cache so the next GetCachedSeriesAttributes call reads attributes again
			// under the new DualData setting.
			CachedSeriesAttributes = null;
		}
		internal static DravoTec.WinForms.Internal.IDataArrayEx CreateDataArray(IDataEx data, int series, int points)
		{
			// The array is tied to data through IDataArrayEx.Data before it is sized to series by
			// points.
			DataArray array = new DataArray();
			((DravoTec.WinForms.Internal.IDataArrayEx)array).Data = data;
			array.SetSize(series, points, true);
			return array;
		}
		internal static DravoTec.WinForms.Internal.IDataArrayEx CreateDataArrayView(IDataEx data, int series, int points)
		{
			BoundDataArray dat = new BoundDataArray(data, true);
			dat.SetSize(series, points, true);
			return dat;
		}
	}
}
