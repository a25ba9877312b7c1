namespace DravoTec.WinForms.Financial
{
	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;
	using System;
	using System.ComponentModel;

	///<summary>
	///Defines members that regulate compression in a Financial chart.
	///</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public sealed class CompressionSettings : IPersistable {
		#region private fields
		private bool _compression_enabled = false;
		private Compression _compression_interval = defaultCompressionInterval;
		private Financial _financial;
		#endregion
		private static double[]
			Intervals = {
			365,
			90,     // Qtr
			30,     // Month
			7,      // Week
			1,      // Day
			1/24.0, // Hour
			1/48.0, //Hour [0.5]
			1/96.0, //Hour [0.25]
			1/144.0, //Hour [1/6]
			1/288.0, //Hour [1/12]
			1/1440.0 //Min
								  };
		#region constants
		private const Compression defaultCompressionInterval = Compression.Year;
		#endregion
		///<summary>
		///Initializes a new instance of the <see cref="CompressionSettings"/> class.
		///</summary>
		public CompressionSettings() {
		}

		internal CompressionSettings(Financial financial) {
			_financial = financial;
		}
		internal void SetOwner(Financial financial) {
			_financial = financial;
		}
		#region private methods
		/// <summary>
		/// Refreshes the gallery before compacting or undoing, so a zoomed selection is finished
		/// against the data as it was before the change.
		/// </summary>
		internal void ApplyCompaction(bool compression_enabled) {
			RefreshGallery();
			if (compression_enabled)
				_financial.Chart.Data.Compact(Step);
			else
				_financial.Chart.Data.UndoCompact();
		}
		internal void RefreshGallery() {
			if (_financial.IsZoomed && _financial.IsAttached
				&& (_financial.AttachedChart.GalleryAttributes is FinancialGallery))
				((FinancialGallery)_financial.AttachedChart.GalleryAttributes).OnSelectionEnded();
		}
		#endregion
		#region public & internal properties
		///<summary>
		///Gets or sets whether compression is enabled for a Financial chart.
		///</summary>
		[DefaultValue(false)]
		public bool Enabled {
			get {
				return _compression_enabled;
			}
			set {
				// Returns early on no change, so analytics, compaction and the command refresh run
				// only on a real toggle.
				if (value == _compression_enabled) return;
				_compression_enabled = value;
				// Turning compression on while intraday display is enabled resets analytics first,
				// since the two display modes are not meant to run together.
				if (value) {
					if (_financial.IntraDayOptions.Enabled)
						_financial.ResetAnalytics();
				}
				else
					_compression_interval = Compression.Year;
				ApplyCompaction(value);
				_financial.Commands.UpdateCommands();
			}
		}

		///<summary>
		///Gets or sets the interval at which data is compressed when compresion is on.
		///</summary>
		///<remarks>The <see cref="Compression"/> setting is only effective when enabled.</remarks>
		[DefaultValue(defaultCompressionInterval)]
		public Compression Interval {
			get {
				return _compression_interval;
			}
			set {
				// The data is recompacted at the new step only when compression is on; otherwise
				// the value is just stored for later.
				if (_compression_interval != value) {
					_compression_interval = value;
					if (Enabled)
						ApplyCompaction(true);
				}
			}
		}
		internal double Step {
			get {
				// The enum is offset by one against the table: Year (1) maps to index 0 (365
				// days); values below 1 or past the table give a step of 0.
				int compressionEnum = (int)Interval - 1;
				if (compressionEnum < 0)
					return 0.0;

				if (compressionEnum >= Intervals.Length)
					return 0.0;

				return Intervals[compressionEnum];
			}
			set {
				// This lookup is not range-checked, unlike the getter, so the stored interval must
				// already map to a table entry.
				if (Intervals[(int)_compression_interval - 1] == value)
					return;

				RefreshGallery();
				bool wasEnabled = _compression_enabled;
				// A step of 0 means compression off; any other value switches it on and picks the
				// matching interval.
				if (value != 0) {
					_compression_enabled = true;
					int i;
					for (i = 0; i < Intervals.Length; i++) {
						// Matching uses exact double equality, so a value must come from this
						// table (for example 1/24.0 for Hour) to be recognised.
						if (Intervals[i] == value) {
							_compression_interval = (Compression)(i + 1);
							break;
						}
					}
					// A step not in the table falls back to Year.
					if (i == Intervals.Length)
						_compression_interval = Compression.Year;
				}
				else
					_compression_enabled = false;

				// Only the enabled state and commands are updated here; no compaction is applied.
				if (wasEnabled != _compression_enabled)
					_financial.Commands.UpdateCommands();
			}
		}
		#endregion

		#region IPersistable Members
		void IPersistable.Serialize(bool writing, IPersistBase io) {
			_compression_interval =
				(Compression)io.Serialize("Interval",
					_compression_interval,
					defaultCompressionInterval);
			io.Serialize("Enabled", ref _compression_enabled, false);
		}
		#endregion
	}
}
