/*
 * Turns the selected source price series into a chart of two value rows per point, painted as an
 * up series and a down series. CalculateChart works in two passes through derived-class hooks:
 * CountNewDataPoints sizes the chart data to two series, then FillNewDataPoints writes them, and
 * trading analysis is rebuilt only if both passes agree on the count. Which price feeds the
 * calculation comes from DataSeries, picked from the bound data unless the user set it, and picked
 * again after data changes or loading. The up/down attributes are created on first access, and
 * trading tips are kept per point as signed numbers for labels.
 */
using System;
using System.Windows.Forms;
using System.Drawing.Design;
using System.ComponentModel;
using System.ComponentModel.Design;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Summary description for Japanese.
	/// </summary>
	public abstract class JapaneseGallery : FinancialGallery
	{
		private const SourceData DEFAULTSOURCEDATA = SourceData.ClosePrice;
		private SourceData dataSeries;
		/// <summary>
		/// Set once the user assigns a different DataSeries, or when a load restores it as
		/// user-set; while true the automatic choice in DefaultDataSeriesConfiguration is skipped.
		/// </summary>
		private bool bDataSeriesSetted;
		/// <summary>
		/// Marks that the automatic choice has run; SetDefaults, loading and OnDataChanged clear it
		/// so the choice is made again against current bindings.
		/// </summary>
		private bool bDefaultDataSeriesConfigured;
		internal JapaneseSeriesAttributes UpPointsAttributes;
		internal JapaneseSeriesAttributes DownPointsAttributes;
		/// <summary>
		/// One entry per chart point: positive is a buy tip number, negative a sell tip number,
		/// zero no tip; null means no analysis exists.
		/// </summary>
		internal int[] TradingTipNumbers;

		/// <summary>
		/// Constructor.
		/// </summary>
		public JapaneseGallery()
		{
			TradingTipNumbers = null;
			bDefaultDataSeriesConfigured = bDataSeriesSetted = false;
		}

		protected internal override int GetNumberOfSeries() {
			return 1;
		}

		protected internal override object GetGalleryAttr(int nGallery, GalleryAttribute nAttr, object param, PaintMarkBase pms)
		{
			// Points whose row 1 value exceeds row 0 map to 0, all others map to 1, equal values
			// included; for example 10 then 12 gives 0, and 12 then 10 gives 1.
			if (nAttr == GalleryAttribute.CumulativeSumUpward)
			{
				IDataArray yValues = ( (IData) OwnerChart.Renderer.ChartData ).Y;

				if (yValues[1, pms.m_currentPoint] > yValues[0, pms.m_currentPoint])
					return 0;
				return 1;
			}
			return base.GetGalleryAttr (nGallery, nAttr, param, pms);
		}

		protected internal override void SetDefaults() {
			base.SetDefaults ();
			ConfigurePerSeriesAttributes ();
			dataSeries = DEFAULTSOURCEDATA;
			bDataSeriesSetted = bDefaultDataSeriesConfigured = false;
		}

		protected internal override void SerializeChart(bool bSaving, IPersistBase pers)
		{
			base.SerializeChart (bSaving, pers);

			// The flag is handled before the value so a load knows whether DataSeries was stored;
			// when it is false the value is not read and the automatic choice applies.
			pers.Serialize ("UserConfiguredDataSeries", ref bDataSeriesSetted, false);
			if (bDataSeriesSetted)
				dataSeries = (SourceData) pers.Serialize ("DataSeries", dataSeries, SourceData.ClosePrice);
			// After loading, the automatic choice must be recomputed because the bindings may
			// differ.
			if (!bSaving) bDefaultDataSeriesConfigured = false;
			UpPointsAttributes = (JapaneseSeriesAttributes) pers.Serialize
				("UpPointsSeriesAttributes", UpPointsAttributes, null, ObjFlags.CloneSubObjects);
			DownPointsAttributes = (JapaneseSeriesAttributes) pers.Serialize
				("DownPointsSeriesAttributes", DownPointsAttributes, null, ObjFlags.CloneSubObjects);
			// The remaining steps run only on load, and only when both attribute objects came
			// back, re-linking them to this gallery.
			if (bSaving) return;
			if (DownPointsAttributes == null) return;
			if (UpPointsAttributes == null) return;
			UpPointsAttributes.FinancialGallery = this;
			DownPointsAttributes.FinancialGallery = this;
		}

		protected internal override void Attach(Financial finext)
		{
			base.Attach (finext);
			if (finext == null) return;
			if (UpPointsAttributes == null) return;

			// Ambient settings and per-series configuration are applied only while restoring or
			// initializing from designer output; otherwise IsRestoring is left as it is.
			if (!IsRestoring && !finext.IsInitializingFromDesignerOutput)
				return;

			((IRequiresAmbient) UpPointsAttributes).SetAmbient(finext.Ambient);
			((IRequiresAmbient) DownPointsAttributes).SetAmbient(finext.Ambient);

			if (finext.IsInitializingFromDesignerOutput)
				ConfigurePerSeriesAttributes ();
			IsRestoring = false;
		}

		protected internal override void OnDataChanged() {
			bDefaultDataSeriesConfigured = false;
			base.OnDataChanged ();
		}

		protected internal override void PreProcessGallery(bool bActivate) {
			base.PreProcessGallery (bActivate);
			// The analytical commands (price display, studies, drawings, legend) do not apply to
			// this gallery, so they are disabled while it is active.
			if (bActivate) OwnerChart.Commands.SetEnabled(false);
		}
		protected internal override void ProcessGallery(bool bActivate) {
			base.ProcessGallery (bActivate);
			ActivateGallerySeries (bActivate);
			// The cached series were just replaced, so the scale must be recomputed for the new
			// two-row data.
			OwnerChart.AttachedChart.RecalculateScale ();
		}

		protected internal override void ConfigureChartData(IDualData chartData) {
			OwnerChart.Renderer.EnableDualData ();
		}

		/// <summary>
		/// Derived classes must return the same count from both passes; a mismatch sets pointCount
		/// to 0 and the data is cleared instead of leaving half-filled rows.
		/// </summary>
		protected internal override void CalculateChart() {
			IDataEx calcData = OwnerChart.Renderer.ChartData;
			int pointCount = CountNewDataPoints ();

			if (pointCount > 0) {
				calcData.Clear ();
				( (IData) calcData ).Series = 2;
				( (IData) calcData ).Points = pointCount;
				calcData.CommitChanges ();
				if (FillNewDataPoints () == pointCount) {
					DeleteTradingAnalysis ();
					DoTradingAnalysis ();
				}
				else pointCount = 0;
			}

			if (pointCount <= 0)
				CompactedFinancialData.ClearData (calcData);
		}
		protected internal virtual int CountNewDataPoints() {
			return 0;
		}
		protected internal virtual int FillNewDataPoints() {
			return 0;
		}
		protected internal override GoodSourceDataFlags GetRequiredDataSeries()
		{
			switch (DataSeries)
			{
				case SourceData.OpenPrice:
					return GoodSourceDataFlags.Open;
				case SourceData.ClosePrice:
					return GoodSourceDataFlags.Close;
				case SourceData.HighPrice:
					return GoodSourceDataFlags.High;
				case SourceData.LowPrice:
					return GoodSourceDataFlags.Low;
				case SourceData.Volume:
					return GoodSourceDataFlags.Volume;
			}
			return GoodSourceDataFlags.None;
		}

		internal override void OnRangeChanged(double min, double max)
		{
			Axis axisY = OwnerChart.AttachedChart.AxisY;
			AxisX axisX = OwnerChart.AttachedChart.AxisX;
			axisX.Zoom (min, max);
			OwnerChart.AttachedChart.UpdateSizeNow();
			double zmax=0.0, zmin=0.0;
			axisX.GetScrollView (out zmin, out zmax);
			// zmin and zmax carry the visible X range in and receive the fitted Y range out.
			FitAxisToVisibleData(zmin,zmax,ref zmin, ref zmax);
			axisY.Zoom (zmin, zmax);
			OwnerChart.IsZoomed = true;
		}

		internal override void OnSelectionEnded()
		{
			OwnerChart.AttachedChart.AxisY.ZoomOff ();
			OwnerChart.AttachedChart.AxisX.ZoomOff ();
			OwnerChart.IsZoomed = false;
		}
	
		/// <summary>
		/// Starts the minimum at the axis Max and the maximum at the axis Min so that any data
		/// point widens the range, then pads it by 5% on each side; for example rows spanning 90 to
		/// 110 give delta 1 and a zoom of 89 to 111.
		/// </summary>
		internal void FitAxisToVisibleData(double xm, double xM, ref double zm, ref double zM)
		{
			AxisY axisY = OwnerChart.AttachedChart.AxisY;

			zm = axisY.Max;
			zM = axisY.Min;

			IDataArray dataArray = ( (IData) OwnerChart.Renderer.ChartData ).Y;
			double l, L;
			// The index runs from (int)xm-1 up to the last integer below xM; for example xm 1 and
			// xM 4 visit points 0 to 3.
			for (int i = (int)xm-1; i<xM; i++)
			{
				l = dataArray[0, i];
				L = dataArray[1, i];
				// Either row can hold the larger value, so the two are ordered before updating the
				// range.
				if (l < L)
				{
					zM = Math.Max(L, zM);
					zm = Math.Min(l, zm);
				}
				else
				{
					zM = Math.Max(l, zM);
					zm = Math.Min(L, zm);
				}
			}
			double delta = (zM-zm)*0.05;
			axisY.Zoom(zm-delta, zM+delta);
		}

		/// <summary>
		/// Runs only while the up attributes do not exist, so both objects are created once and
		/// later calls return at once.
		/// </summary>
		protected internal void ConfigureGallerySeries() {
			if (UpPointsAttributes != null) return;
			CreateUpDownSeriesObject ();
			ConfigurePerSeriesAttributes ();
		}

		protected internal virtual void CreateUpDownSeriesObject() {
			UpPointsAttributes = new JapaneseSeriesAttributes (this, 0);
			DownPointsAttributes = new JapaneseSeriesAttributes (this, 1);
		}

		/// <summary>
		/// The base version reports only whether configuration can proceed: it needs the attributes
		/// to exist and the gallery to be attached.
		/// </summary>
		protected internal virtual bool ConfigurePerSeriesAttributes() {
			if (UpPointsAttributes == null) return false;
			if (!IsAttached) return false;
			return true;
		}

		protected internal virtual void ActivateGallerySeries(bool bActivate) {
			if (bActivate)
			{
				// When activated, the renderer's cached series are replaced by exactly two
				// entries: up at index 0 and down at index 1; deactivation leaves them as they
				// are.
				SeriesAttributesCollection allSeries = OwnerChart.Renderer.GetCachedSeriesAttributes ();
				allSeries.Clear ();
				allSeries.Insert (0, UpPointsSeries);
				allSeries.Insert (1, DownPointsSeries);
			}
		}

		/// <summary>
		/// if the inheritance implements trading analysis, this method
		/// is called when trading information is added
		/// </summary>
		protected internal virtual void DoTradingAnalysis() {}
		/// <summary>
		/// The array is sized to the current point count and is kept until DeleteTradingAnalysis
		/// drops it.
		/// </summary>
		protected internal virtual void StartTradingAnalysis() {
			if (this.TradingTipNumbers == null)
				this.TradingTipNumbers = new int[( (IData) OwnerChart.Renderer.ChartData ).Points];
		}
		protected internal virtual void DeleteTradingAnalysis() {
			if (TradingTipNumbers != null)
				TradingTipNumbers = null;
		}
		protected internal virtual void SetTradingData(int index, int tipNumber, bool buyingTip) {
			if (TradingTipNumbers == null)
				StartTradingAnalysis ();
			// The sign carries the direction; for example SetTradingData(3, 2, false) stores -2 at
			// point 3.
			TradingTipNumbers[index] = buyingTip?tipNumber:-tipNumber;
		}

		/// <summary>
		/// Positive entries give "B" plus the number and negative ones "S" plus the absolute value,
		/// so -2 yields "S2"; a zero entry sets label to "" and returns false, and a missing array
		/// leaves label untouched.
		/// </summary>
		protected internal virtual bool GetTradingLabel(ref string label, int nPointIndex) {
			if (TradingTipNumbers == null) return false;
			label = "";
			if (TradingTipNumbers[nPointIndex] > 0)
				label = "B" + TradingTipNumbers[nPointIndex];
			else
				if (TradingTipNumbers[nPointIndex] < 0)
					label = "S" + (-TradingTipNumbers[nPointIndex]);
				else
					return false;
			return true;
		}

		/// <summary>
		/// Picks the first bound series in the order close, low, high, open, and 0 when none is
		/// bound; this does not mark the value as user-set.
		/// </summary>
		protected internal void DefaultDataSeriesConfiguration() {
			if (bDataSeriesSetted) return;
			if (bDefaultDataSeriesConfigured) return;

			DataBindingSettings bDesc = OwnerChart.DataBindingSettings;

			if (bDesc.HasCloseSeriesData)
				dataSeries = SourceData.ClosePrice;
			else
				if (bDesc.HasLowSeriesData)
					dataSeries = SourceData.LowPrice;
				else
					if (bDesc.HasHighSeriesData)
						dataSeries = SourceData.HighPrice;
					else
						if (bDesc.HasOpenSeriesData)
							dataSeries = SourceData.OpenPrice;
						else
							dataSeries = 0;
			bDefaultDataSeriesConfigured = true;
		}

		/// <summary>
		/// Gets a reference to the gallery series attribute associated
		/// with the up bars.
		/// </summary>
		[NotifyParentProperty (true)]
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		public virtual JapaneseSeriesAttributes UpPointsSeries
		{
			// Reading this property is what first creates the attribute objects.
			get 
			{
				ConfigureGallerySeries ();
				return UpPointsAttributes;
			}
		}
       
		/// <summary>
		/// Gets a reference to the series attribute associated with the
		/// down bars.
		/// </summary>
		[NotifyParentProperty (true)]
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		public virtual JapaneseSeriesAttributes DownPointsSeries {
			get {
				ConfigureGallerySeries ();
				return DownPointsAttributes;
			}
		}

		/// <summary>
		/// Gets or sets the financial gallery series used to build this gallery 
		/// at run-time.
		/// </summary>
		/// <remarks>
		/// <para>Default value for this property is <LINK SourceData.ClosePrice, SourceData.ClosePrice>.</para>
		/// </remarks>
		[DefaultValue (SourceData.ClosePrice)]
		public SourceData DataSeries {
			// Reading can change the stored value, because the automatic choice runs first.
			get {
				DefaultDataSeriesConfiguration ();
				return dataSeries;
			}
			set {
				// Only an actual change marks DataSeries as user-set and recalculates; assigning
				// the value already chosen does nothing.
				if (dataSeries != value) {
					dataSeries	= value;
					bDataSeriesSetted = true;
					RecalculateChart ();
				}
			}
		}
	}
}
