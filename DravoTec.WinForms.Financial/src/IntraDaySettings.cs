namespace DravoTec.WinForms.Financial
{
	using DravoTec.WinForms.Internal;
	using System;
	using System.ComponentModel;

	///<summary>
	///Defines members that regulate intraday settings for a Financial chart.
	///</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public sealed class IntraDaySettings : IPersistable {
		#region private fields
		/// <summary>
		/// With no initializer this starts at the enum's zero value, while serialization treats
		/// SingleDay as the default.
		/// </summary>
		private IntraDayType _intra_day_type;
		private MarketTime _market_close_time =
		defaultMarketCloseTime;  //4:30
		/// <summary>
		/// Day fraction close to 16.5/24 = 0.6875, the 4:30 PM default; keep it in step with
		/// defaultMarketCloseTime.
		/// </summary>
		private double _custom_market_close_time = 0.687499999964;
		private IntraDayInterval _intra_day_interval = defaultIntraDayInterval;  //30 minutes
		private bool _enabled = false;
		private Financial _financial;
		#endregion
		///<summary>
		///Values that represent the available time intervals
		///</summary>
		private static double[]
			Intervals = {
			1/12.0,    //2hours
			1/24.0,    //Hour
			1/32.0,    //0.75
			1/48.0,    //0.5
			1/72.0,    //0.33
			1/96.0,    //0.25
			1/144.0,   //Hour [1/6]
			1/288.0
			//Hour [1/12]					
		};

		#region constants
		private const MarketTime
		defaultMarketCloseTime = MarketTime.FourThirtyPM;

		private const IntraDayInterval
		defaultIntraDayInterval = IntraDayInterval.Min30;
		#endregion

		///<summary>
		///Initializes a new instance of the <see cref="IntraDaySettings"/> class.
		///</summary>
		public IntraDaySettings() {
		}

		internal IntraDaySettings(Financial financial) {
			_financial = financial;
		}

		internal void SetOwner(Financial financial) {
			_financial = financial;
		}

		#region private methods
		internal void Refresh() {
			ApplySettings(false);
		}
		/// <summary>
		/// The data is marked for compaction even when disabled; ranges reset only when enabled or when
		/// forced, as on disabling.
		/// </summary>
		internal void ApplySettings(bool forceUpdate) {
			// A settings object with no owner yet only stores values.
			if (_financial == null) return;
			_financial.Renderer.IsCompactionPending = true;
			if (Enabled || forceUpdate)
				_financial.Gallery.RecalculatePlots();
		}
		#endregion

		internal IntraDayType IntraDayType {
			get {
				return _intra_day_type;
			}
			set {
				_intra_day_type = value;
			}
		}

		internal double GetCloseTime(MarketTime marketCloseTime) {
			if (marketCloseTime == MarketTime.Custom)
				return _custom_market_close_time;
			// Each MarketTime value counts half-hours from midnight; for example 33 * (1/48.0) =
			// 0.6875, which is 4:30 PM.
			return (int)marketCloseTime * (1 / 48.0);
		}

#region public & internal properties
		///<summary>
		///Gets or sets whether intraday data will be displayed in a Financial chart.
		///</summary>
		///<remarks>The <see cref="Enabled"/> setting is only effective when a
		///Financial chart is zoomed and the compression is off.</remarks>
		[DefaultValue(false)]
		public bool Enabled {
			get {
				return _enabled;
			}
			set {
				// Unlike the other setters there is no change check, so each assignment refreshes
				// or resets again.
				_enabled = value;
				if (value)
					Refresh();
				else {
					if (_financial != null)
						_financial.ResetAnalytics();
					ApplySettings(true);
				}
			}
		}
		///<summary>
		///Gets or sets the time of day that a financial market closes when market is set to custom.
		///</summary>
		///<remarks>Setting the <see cref="CustomMarketCloseTime"/> automatically sets the
		/// <see cref="MarketCloseTime"/> setting
		/// to <see cref="MarketTime"/>.Custom.</remarks>
		[DefaultValue(0.687499999964)]
		[Browsable(false)]
		public double CustomMarketCloseTime {
			get {
				return _custom_market_close_time;
			}
			set {
				// Values above 1.0 keep only the fraction, so 1.75 becomes 0.75 (6 PM); negative
				// values are stored as they are.
				if (value > 1.0)
					_custom_market_close_time = value - (int)value;
				else
					_custom_market_close_time = value;
				_market_close_time = MarketTime.Custom;
				Refresh();
			}
		}

		///<summary>
		///Gets or sets the time of day that a financial market closes.
		///</summary>
		///<remarks>The <see cref="IntraDaySettings.MarketCloseTime"/> setting is only effective
		///when a Financial chart is zoomed and the compression is off.</remarks>
		[DefaultValue(MarketTime.FourThirtyPM)]
		public MarketTime MarketCloseTime {
			get {
				return _market_close_time;
			}
			set {
				_market_close_time = value;
				// Keeps the custom value in step with the preset, so CustomMarketCloseTime always
				// holds the effective close time.
				_custom_market_close_time = GetCloseTime(value);
				Refresh();
			}
		}

		///<summary>
		///Gets the length, as a fraction of a day, of the selected intraday interval.
		///</summary>
		public double Step {
			get {
				// Not range-checked; an interval outside the table throws
				// IndexOutOfRangeException.
				return Intervals[(int)_intra_day_interval];
			}
		}

		///<summary>
		///Gets or sets the time interval between intraday data points in a Financial chart.
		///</summary>
		///<remarks>The <see cref="IntraDaySettings.Enabled"/> setting is only effective
		///when a Financial chart is zoomed and the compression is off.
		///</remarks>
		[DefaultValue(IntraDayInterval.Min30)]
		public IntraDayInterval Interval {
			get {
				return _intra_day_interval;
			}
			set {
				if (Interval != value) {
					_intra_day_interval = value;
					Refresh();
				}
			}
		}
#endregion

		#region IPersistable Members
		void IPersistable.Serialize(bool writing, IPersistBase io) {
			_intra_day_type = (IntraDayType)io.Serialize("IntraDayType", _intra_day_type, IntraDayType.SingleDay);
			_market_close_time = (MarketTime)io.Serialize("MarketTime", _market_close_time, defaultMarketCloseTime);
			// The default is computed from the 4:30 PM preset rather than the field's literal.
			io.Serialize("MarketCloseTime", ref _custom_market_close_time, GetCloseTime(defaultMarketCloseTime));
			_intra_day_interval = (IntraDayInterval)io.Serialize("IntraDayInterval", _intra_day_interval, defaultIntraDayInterval);
			io.Serialize("Enabled", ref _enabled, false);
		}
		#endregion
	}
}
