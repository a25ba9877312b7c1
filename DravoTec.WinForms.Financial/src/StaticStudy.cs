namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;

	/// <summary>
	///		<para>Represents an analytical study with a fixed number of source series.</para>
	/// </summary>
	[DravoTec.WinForms.Financial.Internal.Study("static", AnalyticalStudy.Unknown)]
	public class StaticStudy : DualTypeStudy {
		/// <summary>
		///		<b>Internal use only!</b>
		/// </summary>
		protected int[] seriesIndexes;

		/// <summary>
		///		Initializes a new instance of the StaticStudy class.
		/// </summary>
		public StaticStudy() {
		}

		/// <exclude/>
		internal StaticStudy(bool isPriceStudy) : base(isPriceStudy) {
		}

		/// <summary>
		///		Initializes a new instance of the StaticStudy class.
		/// </summary>
		/// <param name="name">A name of the study.</param>
		/// <param name="seriesindex">An array containing indexes of source series.</param>
		public StaticStudy(string name, int[] seriesindex) : this(name, false, seriesindex) {
		}

		/// <summary>
		///		Initializes a new instance of the StaticStudy class.
		/// </summary>
		/// <param name="name">A name of the study.</param>
		/// <param name="pricestudy">A value indicating whether this study is prices series or not.</param>
		/// <param name="seriesindex">An array containing indexes of source series.</param>
		public StaticStudy(string name, bool pricestudy, int[] seriesindex) : this(pricestudy) {
			Name = name;
			seriesIndexes = (int[])seriesindex.Clone();
		}

		/// <summary>
		///		Initializes a new instance of the StaticStudy class.
		/// </summary>
		/// <param name="name">A name of the study.</param>
		/// <param name="pricestudy">A value indicating whether this study is prices series or not.</param>
		/// <param name="seriesindex">Source series index.</param>
		public StaticStudy(string name, bool pricestudy, int seriesindex) : this(name, pricestudy, new int[] {seriesindex}) {
		}

		/// <summary>
		///		Initializes a new instance of the StaticStudy class.
		/// </summary>
		/// <param name="name">A name of the study.</param>
		/// <param name="seriesindex">Source series index.</param>
		public StaticStudy(string name, int seriesindex) : this(name, false, seriesindex) {
		}

		/// <exclude/>
		internal override void SerializeStudy(bool bSaving, IPersistBase store) {
			// The indexes are read before the base data so that series creation during the base
			// load can see them.
			seriesIndexes = (int[])store.Serialize("LinksArray", seriesIndexes, null, ObjFlags.ProblemSafe);
			base.SerializeStudy(bSaving, store);
		}

		/// <exclude/>
		internal override StudySeriesCollection CreateSeriesCollection() {
			// One study series per source index, so the collection size follows the index array.
			return new StudySeriesCollection(CreateSeries(seriesIndexes.Length));
		}

		/// <exclude/>
		internal override void SetSeriesTitle() {
			if ( !IsAttached )
				return;

			ILabelCollection Labels = ((IFinancialSeries)Chart.OwnerChart.Renderer).Labels();

			// Only titles not yet set are filled; a source index beyond the label count gets the
			// empty-data text instead of a label.
			for ( int n = 0, m = seriesIndexes.Length; n < m; n++ )
				if ( Series[n].InternalText == null )
					if ( Labels != null && Labels.Count > seriesIndexes[n] )
						Series[n].InternalText = Labels[seriesIndexes[n]];
					else
						Series[n].InternalText = string.Copy(EmptySeriesData());
		}

		/// <exclude/>
		internal override bool HasValidDataBinding() {
			// Any index at or above the label count means the binding no longer covers this study.
			int Limit = ((IFinancialSeries)Chart.OwnerChart.Renderer).LabelCount;
			for ( int n = seriesIndexes.Length - 1; n >= 0; n-- )
				if ( seriesIndexes[n] >= Limit )
					return false;
			return true;
		}

		/// <exclude/>
		internal override void ResetSeriesData() {
			IFinancialSeries Data = Chart.OwnerChart.Renderer;
			IDataArrayEx a = (IDataArrayEx)Data.Values;

			for ( int n = 0, m = seriesIndexes.Length; n < m; n++ )
				if ( seriesIndexes[n] >= Data.LabelCount || seriesIndexes[n] < 0 ) {
					if ( !(Series.GetSeries(n).Data is NullSeries) )
						Series.GetSeries(n).Data = new NullSeries();
				}
				else
					Series.GetSeries(n).Data = new ColumnSeries(a, Data.ValueCount, seriesIndexes[n]);
		}

		/// <exclude/>
		internal override bool UpdateValues() {
			// Values are copied only when a recalculation is pending; the return value tells the
			// caller whether anything changed.
			if ( NeedRecalc ) {
				ResetSeriesData();

				IData closeData = Chart.OwnerChart.Renderer.ChartData;
				IDataArrayEx CalcArray = closeData.Y as IDataArrayEx;
				int DimSeries = seriesIndexes.Length;
				int Points = closeData.Points;

				for ( int n = 0; n < DimSeries; n++ ) {
					StudySeries studySeries = Series.GetSeries(n);
					IValueSeries values = studySeries.Data;
					// Each value is written at the series' original position in the close-values
					// array, not at its position in this study.
					int position = studySeries.Attributes.OriginalPosition;

					if ( values != null )
						for ( int ry = 0; ry < Points; ry++ )
							CalcArray[position, ry] = values.GetValue(ry);
				}
				return true;
			}
			return false;
		}

		/// <summary>
		///		Counts the source series of this study that are bound to data.
		/// </summary>
		/// <returns>The count of bound source series for this study.</returns>
		internal virtual int CountBoundSeries() {
			int SeriesCount = 0;

			if ( seriesIndexes != null )
				for ( int n = 0; n < seriesIndexes.Length; n++ )
					if ( Chart.OwnerChart.DataBindingSettings.IsSeriesIndexInUse(seriesIndexes[n]) )
						SeriesCount++;
			return SeriesCount;
		}
	}
}
