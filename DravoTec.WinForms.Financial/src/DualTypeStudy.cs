namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms.Internal;

	/// <summary>
	///		Represents a study that can both display itself in the Prices pane or in a separate pane.
	/// </summary>
	public abstract class DualTypeStudy : NonPricesStudy {
		bool _IsPriceStudy;

		/// <summary>
		///		Initializes a new instance of this class.
		/// </summary>
		public DualTypeStudy() {
		}

		internal DualTypeStudy(bool isPriceStudy) {
			_IsPriceStudy = isPriceStudy;
		}

		/// <summary>
		///		Returns true if the study is a prices study.
		/// </summary>
		public override bool IsPriceStudy { get { return _IsPriceStudy; } }

		/// <exclude/>
		internal override void UpdatePaneIndex() {
			// A prices study draws in the prices pane and owns no pane of its own, so pane
			// placement and removal are skipped.
			if (IsPriceStudy)
				return;
			base.UpdatePaneIndex();
		}

		/// <exclude/>
		internal override void HidePane() {
			if (IsPriceStudy)
				return;
			base.HidePane();
		}

		/// <exclude/>
		protected override AxisY GetStudyAxis() {
			// Prices studies share the price axis instead of getting a separate pane axis.
			if (_IsPriceStudy)
				return Chart.PriceAxis;
			return base.GetStudyAxis();
		}

		/// <summary>
		/// Hidden here because the source series of these studies come from their own index lists,
		/// not from a selectable data series.
		/// </summary>
		new private SourceData DataSeries {
			get { return base.DataSeries; }
			set { base.DataSeries = value; }
		}

		/// <exclude/>
		internal override void SerializeStudy(bool bSaving, IPersistBase store) {
			base.SerializeStudy(bSaving, store);
			// When the value is missing from the store it reads back as true.
			store.Serialize("IsPriceStudy", ref _IsPriceStudy, true);
		}
	}
}
