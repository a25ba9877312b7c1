/*
 * Gives a study its own pane in the attached chart, created hidden on first use of Pane. Showing
 * the study places the pane through the chart and stores the index it returns, hiding it hides the
 * pane, and Hide removes the pane outright. A stored index of 0 means no pane is assigned yet.
 */
namespace DravoTec.WinForms.Financial {
	using System;
	using System.ComponentModel;

	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;

	/// <summary>
	///		Represents a non prices study.
	/// </summary>
	public abstract class NonPricesStudy : PricesStudy {
		private const double PaneProportion = 10.0;

		Pane _Pane;
		int _PaneIndex;

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public int PaneIndex {
			get {
				if (!IsAttached)
					return 0;
				if (!Chart.IsAttached)
					return 0;
				return Chart.OwnerChart.AttachedChart.Panes.IndexOf(Pane);
			}
			set { _PaneIndex = value; }
		}

		/// <exclude/>
		internal override void SerializeStudy(bool bSaving, IPersistBase store) {
			base.SerializeStudy(bSaving, store);
			_Pane = (Pane)store.Serialize("Pane", _Pane, null, ObjFlags.Ambient);
			store.Serialize("PaneIndex", ref _PaneIndex, 0);
		}

		/// <summary>
		///		Returns the pane associated with this instance.
		/// </summary>
		protected Pane Pane {
			get {
				PaneCollection panes = Chart.OwnerChart.AttachedChart.Panes;
				// With no pane cached, an index of 0 creates and appends a new pane. Any other
				// index reuses the existing pane at that position, which must be in range.
				if ( _Pane == null )
					if ( _PaneIndex == 0 ) {
						_Pane = new Pane();
						_Pane.Visible = false;
						_Pane.Proportion = PaneProportion;
						_Pane.Title.Text = Name;
						panes.Add(_Pane);
					}
					else
						_Pane = panes[_PaneIndex];
				return _Pane;
			}
		}

		/// <exclude/>
		protected override AxisY GetStudyAxis() {
			AxisY axis = Pane.AxisY;
			CustomizeStudyYAxis(axis);
			return axis;
		}

		/// <exclude/>
		protected virtual void CustomizeStudyYAxis(AxisY axis) {
			axis.Position = AxisPosition.Near;
			axis.AutoScale = true;
			axis.ForceZero = false;
		}

		/// <exclude/>
		public override bool IsPriceStudy { get { return false; } }

		/// <exclude/>
		internal override void UpdateSeriesVisibility(bool visible) {
			if ( IsAttached ) {
				base.UpdateSeriesVisibility(visible);
				if ( visible )
					UpdatePaneIndex();
				else
					HidePane();
			}
		}

		/// <exclude/>
		internal override void Hide() {
			Visible = false;
			// The main pane is shared and is never removed here. Clearing the field and the index
			// makes the next Pane access build a fresh pane.
			if ( _Pane != null && _Pane != Chart.OwnerChart.AttachedChart.MainPane ) {
				Chart.OwnerChart.AttachedChart.Panes.Remove(_Pane);
				_Pane = null;
				_PaneIndex = 0;
			}
		}

		/// <exclude/>
		internal virtual void UpdatePaneIndex() {
			// PlacePane may move the pane, so the index it returns replaces the stored one before
			// the axis is rescaled.
			_PaneIndex = Chart.PlacePane(Pane, _PaneIndex);
			AxisY.AdjustScale();
		}

		/// <exclude/>
		internal virtual void HidePane() {
			Chart.HidePane(Pane);
			// A study that is still visible keeps its index, so the pane can be placed back at the
			// same position.
			if ( !Visible )
				_PaneIndex = 0;
		}
	}
}
