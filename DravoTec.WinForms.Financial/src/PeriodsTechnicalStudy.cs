using System.ComponentModel;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// A class that describes technical studies that require a
	/// <see cref="Periods">Periods</see> property.
	/// </summary>
	public abstract class PeriodsTechnicalStudy : NonPricesStudy {
		internal const int StandardPeriods = 12;
		internal const int ShortPeriods = 10;
		internal const int LongPeriods = 28;

		private int periods;

		/// <summary>
		/// Create a new <see cref="PeriodsTechnicalStudy">PeriodsTechnicalStudy</see> instance.
		/// </summary>
		public PeriodsTechnicalStudy()
		{
			// The parameterless constructor uses 12 periods, which matches the base
			// DefaultPeriods.
			periods = StandardPeriods;
		}

		/// <summary>
		/// Create a new <see cref="PeriodsTechnicalStudy">PeriodsTechnicalStudy</see> instance
		/// using the specified periods.
		/// </summary>
		/// <param name="periods">Number of periods to consider for calculations.</param>
		public PeriodsTechnicalStudy(int periods)
		{
			this.periods = periods;
		}

		/// <summary>
		/// The period clause for the study.
		/// </summary>
		/// <value>An <see cref="int">int</see> specifying the period.</value>
		/// <remarks>Specifies the period clause for the study.</remarks>
		public int Periods { 
			get { return periods; }
			set { 
				// Assigning the same value does nothing, so no needless invalidation or
				// recalculation is triggered.
				if (periods == value) return;
				periods = value;
				// A changed period count makes the stored results stale.
				Invalidate(true);
			}
		}

		/// <summary>
		/// Subclasses that use a different default in their parameterless constructor override this
		/// so serialization and ShouldSerializePeriods agree with it.
		/// </summary>
		internal virtual int DefaultPeriods {
			get { return StandardPeriods; }
		}

		internal override void SerializeStudy(bool serializing, DravoTec.WinForms.Internal.IPersistBase persistor) {
			base.SerializeStudy(serializing, persistor);
			// DefaultPeriods is passed as the default value, so a period count equal to it can be
			// left out when persisting.
			persistor.Serialize("Periods", ref periods, DefaultPeriods);
		}

		/// <exclude/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializePeriods() {
			return Periods != DefaultPeriods;
		}
	}
}
