using System;
using System.ComponentModel;
using DravoTec.WinForms.Internal;
using System.Collections.Generic;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Galleries collection which contains all chart galleries of the control.
	/// </summary>
	[TypeConverter (typeof (ExpandableObjectConverter))]
	public class Galleries : IPersistable {

		Renko				renko;
		ThreeLineBreak		threeLineBreak;
		PointAndFigure		pointAndFigure;
		Kagi				kagi;
		Analytical			analytical;

		internal Gallery currentGallery;
		internal Chart primaryChart;
		internal Chart lastChart;
		bool initAsyncUpdate;
		int BlockAttach;

		public Galleries () {
			renko = new Renko ();
			threeLineBreak = new ThreeLineBreak ();
			pointAndFigure = new PointAndFigure ();
			this.kagi = new Kagi ();
			analytical = new Analytical ();

			initAsyncUpdate = false;
			this.currentGallery = Gallery.None;
		}

		private const Gallery NAGallery = Gallery.Analytical;

		/// <summary>
		/// Available financial galleries.
		/// </summary>
		public enum Gallery {
			None = 0,
			Analytical = 1,
			Renko = 2,
			ThreeLineBreak = 3,
			PointAndFigure = 4,
			Kagi = 5,
		}

		/// <summary>
		/// Currently used gallery.
		/// </summary>
		[NotifyParentProperty (true)]
		[DefaultValue (NAGallery)]
		public Gallery Current { 
			get { 
				return currentGallery;
			}
			// UpdateChartGallery runs even when the value is unchanged, so setting the same
			// gallery again reapplies it to the chart.
			set { 
				if ( currentGallery != value ) 
					currentGallery = value;
				UpdateChartGallery ();
			} 
		}

		/// <summary>
		/// All the gallery properties available for Renko.
		/// </summary>
		[NotifyParentProperty (true)][DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		public Renko Renko {
			get {
				return renko;
			}
		}

		/// <summary>
		/// All the gallery properties available for Three Line Break.
		/// </summary>
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		[NotifyParentProperty (true)]
		public ThreeLineBreak ThreeLineBreak {
			get {
				return threeLineBreak;
			}
		}

		/// <summary>
		/// All the gallery properties available for Point And Figure.
		/// </summary>
		[NotifyParentProperty (true)][DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		public PointAndFigure PointAndFigure {
			get {
				return pointAndFigure;
			}
		}

		/// <summary>
		/// All the gallery properties available for Kagi.
		/// </summary>
		[NotifyParentProperty (true)]
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		public Kagi Kagi {
			get {
				return this.kagi;
			}
		}

		/// <summary>
		/// All the gallery properties available for Analytical.
		/// </summary>
		[NotifyParentProperty (true)]
		[DesignerSerializationVisibility (DesignerSerializationVisibility.Content)]
		public Analytical Analytical {
			get {
				return analytical;
			}
		}

		/// <summary>
		/// Current chart being attached to.
		/// </summary>
		Chart Chart {
			get { 
				return primaryChart; 
			}
			// lastChart keeps the last non-null chart so saving after a detach still knows the
			// shown gallery.
			set { 
				primaryChart = value;
				if ( value != null ) 
					lastChart = value;
			}
		}

		/// <summary>
		/// Serialize class members.
		/// </summary>
		/// <param name="saving">If set to <c>true</c> saving.</param>
		/// <param name="bParent">Parent of this child.</param>
		void IPersistable.Serialize ( bool saving, IPersistBase bParent ) {
			// Marks that the next Attach comes from loading, so Attach keeps the restored gallery
			// instead of defaulting None to Analytical.
			initAsyncUpdate = true;
			// Before saving, the current gallery is taken from what the chart really shows, so a
			// change made on the chart itself is stored.
			if ( saving && lastChart != null )
				SelectGalleryByType ( lastChart.GalleryAttributes != null ? lastChart.GalleryAttributes.GetType () : null );

			// Flag bit 2 means only the gallery selection is stored and the plot objects are
			// skipped; files before version 2 carry no Current entry.
			bool skipPlots = ( (int) bParent.Flags & 2 ) != 0;
			if ( skipPlots || bParent.FileVersion >= 2 )
				this.currentGallery = (Gallery)bParent.Serialize ( "Current", this.currentGallery, Gallery.None);

			// Deserialization may hand back new plot instances, so the fields are reassigned from
			// the results.
			if ( !skipPlots ) {
				renko = (Renko)bParent.Serialize ("RenkoPlot", renko, null, DravoTec.WinForms.Internal.ObjFlags.Serialized);
				threeLineBreak = (ThreeLineBreak)bParent.Serialize ("ThreeLineBreakPlot", threeLineBreak, null, DravoTec.WinForms.Internal.ObjFlags.Serialized);
				pointAndFigure = (PointAndFigure)bParent.Serialize ("PointAndFigurePlot", pointAndFigure, null, DravoTec.WinForms.Internal.ObjFlags.Serialized);
				this.kagi = (Kagi)bParent.Serialize("Kagi", this.kagi, null, DravoTec.WinForms.Internal.ObjFlags.Serialized);
				this.analytical = (Analytical)bParent.Serialize("AnalyticalPlot", this.analytical, null, DravoTec.WinForms.Internal.ObjFlags.Serialized);
			}
		}

		/// <summary>
		/// Adds the plot objects to the extension collection.
		/// </summary>
		/// <param name="plots">Plot objects.</param>
		internal void AddPlots ( ExtensionCollection plots ) {
			// BlockAttach stops UpdateChartGallery from switching the chart while plots are only
			// partly added; the gallery is applied once at the end.
			BlockAttach ++;
			plots.Add(renko);
			plots.Add(threeLineBreak);
			plots.Add(pointAndFigure);
			plots.Add(this.kagi);
			plots.Add(this.analytical);
			renko.AddToChart();
			threeLineBreak.AddToChart();
			pointAndFigure.AddToChart();
			this.kagi.AddToChart();
			this.analytical.AddToChart();
			BlockAttach --;
			// With no gallery selected the chart keeps its own gallery instead of being forced to
			// Lines.
			if ( currentGallery != Gallery.None )
				UpdateChartGallery ();
		}

		/// <summary>
		/// Removes the plot objects from the extension collection.
		/// </summary>
		/// <param name="plots">Plot objects.</param>
		internal void RemovePlots ( ExtensionCollection plots ) {
			// Plots leave the chart before they are taken out of the collection, the reverse of
			// AddPlots.
			renko.RemoveFromChart();
			threeLineBreak.RemoveFromChart();
			pointAndFigure.RemoveFromChart();
			this.kagi.RemoveFromChart();
			this.analytical.RemoveFromChart();
			plots.Remove(this.analytical);
			plots.Remove(this.kagi);
			plots.Remove(renko);
			plots.Remove(pointAndFigure);
			plots.Remove(threeLineBreak);
		}

		/// <summary>
		/// Attaching galleries to a financial object.
		/// </summary>
		/// <param name="financial">Financial object.</param>
		internal void Attach ( Financial financial ) {
			renko.Attach ( financial );
			threeLineBreak.Attach ( financial );
			pointAndFigure.Attach ( financial );
			this.kagi.Attach(financial);
			this.analytical.Attach(financial);
			if ( financial != null ) {
				this.Chart = financial.AttachedChart;
			} else {
				this.Chart = null;
			}
			// After a load the restored selection is kept; otherwise a fresh attach with no
			// selection starts on Analytical.
			if ( initAsyncUpdate ) 
				initAsyncUpdate = false;
			else if ( financial != null && currentGallery == Gallery.None ) 
				currentGallery = Gallery.Analytical;
		}

		/// <summary>
		/// Initializes the commands of the gallery objects.
		/// </summary>
		internal bool InitializePlotCommands ( Financial financial, CommandCollection commands ) {
			renko.InitializeCommands ( financial, commands );
			threeLineBreak.InitializeCommands ( financial, commands );
			pointAndFigure.InitializeCommands ( financial, commands );
			this.kagi.InitializeCommands(financial, commands);
			this.analytical.InitializeCommands(financial, commands);
			return false;
		}

		/// <summary>
		/// Recalculate financial modules.
		/// </summary>
		internal void RecalculatePlots () { 
			renko.RecalculateChart ();
			threeLineBreak.RecalculateChart ();
			pointAndFigure.RecalculateChart ();
			this.kagi.RecalculateChart();
			this.analytical.RecalculateChart();
		}

		/// <summary>
		/// Initializing after loading from collection.
		/// </summary>
		/// <param name="plots">Collection of plots attached.</param>
		/// <param name="fin">Financial object.</param>
		internal void RestorePlots ( ExtensionCollection plots, Financial fin ) {
			// Loaded plots replace the fields; a type missing from the collection leaves its field
			// null.
			this.analytical = plots.Find ( typeof ( Analytical ) ) as Analytical;
			renko = plots.Find ( typeof ( Renko ) ) as Renko;
			threeLineBreak = plots.Find ( typeof ( ThreeLineBreak ) ) as ThreeLineBreak;
			pointAndFigure = plots.Find ( typeof ( PointAndFigure ) ) as PointAndFigure;
			this.kagi = plots.Find ( typeof ( Kagi ) ) as Kagi;
			Attach ( fin );
		}

		#region Update methods
		/// <summary>
		/// Notifies all the plots that the data has changed.
		/// </summary>
		internal void NotifyDataChanged () { 
			renko.OnDataChanged ();
			threeLineBreak.OnDataChanged ();
			pointAndFigure.OnDataChanged ();
			this.kagi.OnDataChanged();
			this.analytical.OnDataChanged();
		}

		/// <summary>
		/// Activates the current gallery.
		/// </summary>
		internal void UpdateChartGallery () {
			// Nothing happens with no chart attached or while AddPlots is still adding plots.
			if ( Chart == null || BlockAttach != 0 )
				return;

			switch ( Current ) {
				default:
				// Unknown values fall through to None, which clears the financial attributes and
				// shows plain lines.
				case Gallery.None:
					Chart.GalleryAttributes = null;
					Chart.Gallery = WinForms.Gallery.Lines;
					break;

				case Gallery.Analytical:
					// Assigning only on change avoids reattaching the same attributes and
					// redrawing.
					if ( Chart.GalleryAttributes != this.analytical )
						Chart.GalleryAttributes = this.analytical;
					break;

				case Gallery.Renko:
					if ( Chart.GalleryAttributes != renko )
						Chart.GalleryAttributes = renko;
					break;

				case Gallery.ThreeLineBreak:
					if ( Chart.GalleryAttributes != threeLineBreak )
						Chart.GalleryAttributes = threeLineBreak;
					break;

				case Gallery.PointAndFigure:
					if ( Chart.GalleryAttributes != pointAndFigure )
						Chart.GalleryAttributes = pointAndFigure;
					break;

				case Gallery.Kagi:
					if ( Chart.GalleryAttributes != this.kagi )
						Chart.GalleryAttributes = this.kagi;
					break;
			} 
			((IAmbient) Chart).ReloadLegendBox ();
		}

		/// <summary>
		/// Resolves the current gallery using supplied type.
		/// </summary>
		/// <param name="plot">Plot.</param>
		internal void SelectGalleryByType ( System.Type plot ) {
			// A null type or any non-financial gallery type maps to None.
			if ( plot == null ) currentGallery = Gallery.None;
			else if ( plot == typeof ( PointAndFigure ) ) currentGallery = Gallery.PointAndFigure;
			else if ( plot == typeof ( Kagi ) ) currentGallery = Gallery.Kagi;
			else if ( plot == typeof ( Renko ) ) currentGallery = Gallery.Renko;
			else if ( plot == typeof ( Analytical ) ) currentGallery = Gallery.Analytical;
			else if ( plot == typeof ( ThreeLineBreak ) ) currentGallery = Gallery.ThreeLineBreak;
			else currentGallery = Gallery.None;
		}

		/// <summary>
		/// Determines whether the specified gallery is the current one.
		/// </summary>
		/// <returns><c>true</c> if this instance is current the specified gallery; otherwise, <c>false</c>.</returns>
		/// <param name="g">The gallery.</param>
		bool IsCurrent ( Gallery g ) {
			return Current == g;
		}

		/// <summary>
		/// Determines whether <see cref="Renko"/> should be serialized.
		/// </summary>
		/// <returns><c>true</c> if <see cref="Renko"/> should be serialized; otherwise, <c>false</c>.</returns>
		[EditorBrowsable (EditorBrowsableState.Never)]
		public bool ShouldSerializeRenko () {
			// Only the current gallery's properties are written by the designer.
			return IsCurrent ( Gallery.Renko );
		}

		/// <summary>
		/// Determines whether <see cref="ThreeLineBreak"/> should be serialized.
		/// </summary>
		/// <returns><c>true</c> if <see cref="ThreeLineBreak"/> should be serialized; otherwise, <c>false</c>.</returns>
		[EditorBrowsable (EditorBrowsableState.Never)]
		public bool ShouldSerializeThreeLineBreak () {
			return IsCurrent ( Gallery.ThreeLineBreak );
		}

		/// <summary>
		/// Determines whether <see cref="Kagi"/> should be serialized.
		/// </summary>
		/// <returns><c>true</c> if <see cref="Kagi"/> should be serialized; otherwise, <c>false</c>.</returns>
		[EditorBrowsable (EditorBrowsableState.Never)]
		public bool ShouldSerializeKagi () {
			return IsCurrent ( Gallery.Kagi );
		}

		/// <summary>
		/// Determines whether <see cref="PointAndFigure"/> should be serialized.
		/// </summary>
		/// <returns><c>true</c> if <see cref="PointAndFigure"/> should be serialized; otherwise, <c>false</c>.</returns>
		[EditorBrowsable (EditorBrowsableState.Never)]
		public bool ShouldSerializePointAndFigure () {
			return IsCurrent ( Gallery.PointAndFigure );
		}

		/// <summary>
		/// Determines whether <see cref="Analytical"/> should be serialized.
		/// </summary>
		/// <returns><c>true</c> if <see cref="Analytical"/> should be serialized; otherwise, <c>false</c>.</returns>
		[EditorBrowsable (EditorBrowsableState.Never)]
		public bool ShouldSerializeAnalytical () {
			return IsCurrent ( Gallery.Analytical );
		}
		#endregion
	}

	#region Design support
	internal sealed class RandomGalleryDesign : IGalleryDesign {
		double from, to, s;
		int pos;
		double close;
		bool rising = true;
		Financial financial;
		DataBindingSettings bindings;

		internal RandomGalleryDesign ( Financial financial ) {
			this.financial = financial;
			this.bindings = this.financial.DataBindingSettings;
		}

		public void GetRandomData ( double[] data, System.Random rnd, int type, int PointCount, int PointIndex, int SurfaceIndex ) {
			// Binding flags are refreshed for the point count before deciding which series get
			// values.
			bindings.OnSeriesNumberChanged ( PointCount );

			bool low = this.bindings.HasLowSeriesData;
			bool open = this.bindings.HasOpenSeriesData;
			bool close = this.bindings.HasCloseSeriesData;
			bool high = this.bindings.HasHighSeriesData;
			bool vol = this.bindings.HasVolumeSeriesData;

			// The first call only fills the starting bar between data[0] and data[0] plus a random
			// step; later calls chain off the stored close, so pos must only grow and the instance
			// must not be shared between runs.
			if ( this.pos == 0 ) {
				double y = data[0];
				// The first bar spans up to one random unit plus s, so it always has a positive
				// height when s is positive.
				double z = y + ( rnd.NextDouble () + this.s );

				if ( low ) data[bindings.LowSeries] = y;
				if ( open ) data[bindings.OpenSeries] = y + rnd.NextDouble () * ( z - y );
				if ( high ) data[bindings.HighSeries] = z;

				this.close = y + rnd.NextDouble () * ( z - y );
				if ( close ) data[bindings.CloseSeries] = this.close;
			} else {
				double c = this.close;
				double h, l;

				// A rising bar moves close up by up to half of s and spreads the rest of s around
				// the bar, e.g. s 10 and a draw of 0.4 give close c+2, high c+6, low c-4.
				if ( rising ) {
					double s2 = this.s / 2 * rnd.NextDouble ();
					this.close = c + s2;
					s2 = (this.s - s2) / 2;
					h = this.close + s2;
					l = c - s2;

					// The trend flips when pos is a multiple of SurfaceIndex * 0.3 truncated to
					// int; with SurfaceIndex 20 that is every 6 points. A SurfaceIndex below 4
					// truncates to 0, so the step is kept at least 1.
					if ( this.pos % Math.Max ( 1, (int ) ( SurfaceIndex * 0.3 ) ) == 0 ) {
						rising = false;
					}
				} else {
					double s2 = this.s / 2 * rnd.NextDouble ();
					this.close = c - s2;
					s2 = (this.s - s2) / 2;
					h = c + s2;
					l = this.close - s2;

					if ( this.pos % Math.Max ( 1, (int ) ( SurfaceIndex * 0.3 ) ) == 0 ) {
						rising = true;
					}
				}

				// Open is always the previous close, so consecutive sample bars join without gaps.
				if ( open ) data[bindings.OpenSeries] = c;
				if ( low ) data[bindings.LowSeries] = l;
				if ( high ) data[bindings.HighSeries] = h;
				if ( close ) data[bindings.CloseSeries] = this.close;
			}
			if ( vol ) {
				// Volume is independent of price, a random value from 0 up to 10000.
				data[bindings.VolumeSeries] = rnd.NextDouble () * 10000;
			}
			this.pos ++;
		}

		public void SetRange ( double from, double to ) {
			// s is a tenth of the range, e.g. 0 to 100 gives steps of 10.
			double h = ( this.to = to ) - ( this.from = from );
			s = h / 10;
		}

		/// <summary>
		/// Gets the number of points to use.
		/// </summary>
		/// <value>The desired points.</value>
		int IGalleryDesign.DesiredPoints {
			get {
				// A chart with no points gets 30 sample points.
				return this.financial.Chart.Data.Points == 0 ? 30 : this.financial.Chart.Data.Points;
			}
		}

		/// <summary>
		/// Gets the number of series to use.
		/// </summary>
		/// <value>The desired series.</value>
		int IGalleryDesign.DesiredSeries {
			get {
				int _series = 0;
				this.bindings.OnSeriesNumberChanged ( this.financial.Chart.Data.Series );

				if ( this.bindings.HasLowSeriesData ) _series ++;
				if ( this.bindings.HasOpenSeriesData ) _series ++;
				if ( this.bindings.HasCloseSeriesData ) _series ++;
				if ( this.bindings.HasHighSeriesData ) _series ++;
				if ( this.bindings.HasVolumeSeriesData ) _series ++;

				// With no bound price series, bindings are reset and three default series are
				// used.
				if ( _series == 0 ) {
					this.bindings.ResetDefaultedBinding ();
					_series = 3;
					bindings.ApplyDefaultSeriesIndices ( _series );
				}

				return _series;
			}
		}

		/// <summary>
		/// No labels are supplied, so the chart uses its defaults.
		/// </summary>
		string IGalleryDesign.GetLabel ( int serie ) {
			return null;
		}
	}
	#endregion
}
