/*
 * Maps the five price roles of a financial chart (low, open, close, high, volume) to source series
 * indices, which are either set by the user or derived from the series count that the chart data
 * reports. Defaults are applied lazily. Every getter and Has* check calls EnsureDefaultsApplied,
 * which fills the indices from SeriesNumber unless IsConfiguredByUser is set. A dirty flag records
 * binding or count changes. Refresh pushes those changes to the owning Financial, and
 * ClearDirtyIfValid clears the flag only when every bound index fits the series count.
 * ValidateBinding checks the count, duplicates, range and the required roles in turn, and reports
 * the first failure through Financial.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Design;
using System.Resources;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;


namespace DravoTec.WinForms.Financial
{
	// data settings
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public sealed class DataBindingSettings : IPersistable
	{
		/// <summary>
		/// Owner that receives validation messages and data-change notifications; it can be null
		/// (Refresh checks for this) and is replaced through AttachFinancial.
		/// </summary>
		private Financial m_financial;
		private int m_iLowSeriesIndex;
		private int m_iOpenSeriesIndex;
		private int m_iCloseSeriesIndex;
		private int m_iHighSeriesIndex;
		private int m_iVolumeSeriesIndex;
		private bool m_bIsDirty;
		/// <summary>
		/// True once any index setter has run or a load restored user values; while it is true,
		/// defaults are never written over the stored indices.
		/// </summary>
		private bool m_bIsConfiguredByUser;
		/// <summary>
		/// Set by ApplyDefaultSeriesIndices and cleared whenever the series count or the
		/// four-series layout changes, so defaults are computed once per change.
		/// </summary>
		private bool m_bDefaultsApplied;
		private bool m_bDefault4SeriesHaveVolume;
		/// <summary>
		/// Cached count of source series; Unassigned means it is read from ChartData.LabelCount on
		/// the next access.
		/// </summary>
		private int m_iSeriesNumber;
		private IFinancialSeries m_chartData;

		public DataBindingSettings(Financial finX)
		{
			m_financial = finX;
			m_bDefault4SeriesHaveVolume = true;
			// Starts dirty, with no defaults applied and the count unread, so the first read of
			// any binding computes defaults from ChartData.
			m_bIsDirty = true;
			m_bDefaultsApplied = false;
			m_iSeriesNumber = Unassigned;
			ResetUserBinding();
		}

		void IPersistable.Serialize(bool bLoading, IPersistBase pb)
		{
			// Indices are written or read only when the user configured them; defaulted bindings
			// are recomputed rather than stored.
			pb.Serialize("Default4SeriesHaveVolume", ref m_bDefault4SeriesHaveVolume, true);
			pb.Serialize("UserConfiguredValues", ref m_bIsConfiguredByUser, false);

			if (m_bIsConfiguredByUser)
			{
				pb.Serialize("LowSeriesIndex", ref m_iLowSeriesIndex, Unassigned);
				pb.Serialize("OpenSeriesIndex", ref m_iOpenSeriesIndex, Unassigned);
				pb.Serialize("CloseSeriesIndex", ref m_iCloseSeriesIndex, Unassigned);
				pb.Serialize("HighSeriesIndex", ref m_iHighSeriesIndex, Unassigned);
				pb.Serialize("VolumeSeriesIndex", ref m_iVolumeSeriesIndex, Unassigned);
			}

			if (bLoading)
			{
				// After a load the stored flags may differ, so defaults must be recomputed on the
				// next read and the owner must reconvert data.
				m_bDefaultsApplied = false;
				m_bIsDirty = true;
			}
		}

		internal bool IsDirty
		{
			get { return m_bIsDirty; }
			set { m_bIsDirty = value; }
		}

		internal bool IsConfiguredByUser
		{
			get { return m_bIsConfiguredByUser; }
			set { m_bIsConfiguredByUser = value; }
		}

		internal IFinancialSeries ChartData
		{
			get { return m_chartData; }
			set
			{
				m_chartData = value;
				// Takes the count straight from the new data and marks the binding dirty;
				// m_bDefaultsApplied is not cleared here.
				SeriesNumber = ChartData.LabelCount;
				IsDirty = true;
			}
		}

		// read/write settings

		#region Check data availability

		internal bool HasLowSeriesData
		{
			// Each Has* check applies defaults first, so the answer reflects the series count
			// whenever the user has set nothing.
			get { EnsureDefaultsApplied(); return m_iLowSeriesIndex != Unassigned; }
		}

		internal bool HasOpenSeriesData
		{
			get { EnsureDefaultsApplied(); return m_iOpenSeriesIndex != Unassigned; }
		}

		internal bool HasCloseSeriesData
		{
			get { EnsureDefaultsApplied(); return m_iCloseSeriesIndex != Unassigned; }
		}

		internal bool HasHighSeriesData
		{
			get { EnsureDefaultsApplied(); return m_iHighSeriesIndex != Unassigned; }
		}

		internal bool HasVolumeSeriesData
		{
			get { EnsureDefaultsApplied(); return m_iVolumeSeriesIndex != Unassigned; }
		}

		#endregion

		internal int SeriesNumber
		{
			get
			{
				// Lazy read: ChartData must be set before the first access while the cache is
				// Unassigned.
				if (m_iSeriesNumber == Unassigned)
					m_iSeriesNumber = ChartData.LabelCount;
				return m_iSeriesNumber;
			}
			set
			{
				if (m_iSeriesNumber != value)
					m_iSeriesNumber = value;
			}
		}

		/// <summary>
		/// Returns true if the binding is clean, or if every assigned index is below SeriesNumber,
		/// and clears the flag in the second case. Returns false and stays dirty otherwise: with
		/// Close bound to 3 and 3 series, the result is false.
		/// </summary>
		internal bool ClearDirtyIfValid()
		{
			if (IsDirty == false)
				return true;

			if (IsSeriesIndexOutOfRange(SeriesNumber) == false)
				return false;

			IsDirty = false;
			return true;
		}

		// check this against indicator source series number
		internal bool IsSeriesIndexOutOfRange(int iSeriesNumber)
		{
			#region Ensure data

			// Returns false as soon as any assigned role points at index iSeriesNumber or higher,
			// so true means every assigned index fits. With 3 series and High bound to 3, the
			// result is false.
			if (HasLowSeriesData && LowSeries >= iSeriesNumber)
				return false;

			if (HasOpenSeriesData && OpenSeries >= iSeriesNumber)
				return false;

			if (HasCloseSeriesData && CloseSeries >= iSeriesNumber)
				return false;

			if (HasHighSeriesData && HighSeries >= iSeriesNumber)
				return false;

			if (HasVolumeSeriesData && VolumeSeries >= iSeriesNumber)
				return false;

			#endregion

			return true;
		}

		/// <summary>
		/// An assigned index is never -1, so an unassigned role cannot match an assigned one and
		/// only real shared series count. Has* applies defaults before the raw fields are compared.
		/// </summary>
		internal bool HasDuplicateSeriesIndices()
		{
			if (HasLowSeriesData)
			{
				if (m_iLowSeriesIndex == m_iHighSeriesIndex ||
					m_iLowSeriesIndex == m_iOpenSeriesIndex ||
					m_iLowSeriesIndex == m_iCloseSeriesIndex ||
					m_iLowSeriesIndex == m_iVolumeSeriesIndex)
					return true;
			}

			if (HasOpenSeriesData)
			{
				if (m_iOpenSeriesIndex == m_iHighSeriesIndex ||
					m_iOpenSeriesIndex == m_iLowSeriesIndex ||
					m_iOpenSeriesIndex == m_iCloseSeriesIndex ||
					m_iOpenSeriesIndex == m_iVolumeSeriesIndex)
					return true;
			}

			if (HasCloseSeriesData)
			{
				if (m_iCloseSeriesIndex == m_iHighSeriesIndex ||
					m_iCloseSeriesIndex == m_iLowSeriesIndex ||
					m_iCloseSeriesIndex == m_iOpenSeriesIndex ||
					m_iCloseSeriesIndex == m_iVolumeSeriesIndex)
					return true;
			}

			if (HasHighSeriesData)
			{
				if (m_iHighSeriesIndex == m_iOpenSeriesIndex ||
					m_iHighSeriesIndex == m_iLowSeriesIndex ||
					m_iHighSeriesIndex == m_iCloseSeriesIndex ||
					m_iHighSeriesIndex == m_iVolumeSeriesIndex)
					return true;
			}

			if (HasVolumeSeriesData)
			{
				if (m_iVolumeSeriesIndex == m_iHighSeriesIndex ||
					m_iVolumeSeriesIndex == m_iLowSeriesIndex ||
					m_iVolumeSeriesIndex == m_iCloseSeriesIndex ||
					m_iVolumeSeriesIndex == m_iOpenSeriesIndex)
					return true;
			}

			return false;
		}

		#region Validation

		internal void ValidateBinding(DravoTec.WinForms.Internal.ValidationInfo vi, int iSeriesNum)
		{
			// Starts as invalid so that every early return leaves a failed result; checks run in
			// order and only the first failure's message is set.
			vi.IsStillValid = false;

			#region Check definition availability

			// More than five series is rejected outright, even though defaults use only the first
			// five.
			if (iSeriesNum > 5) // to many series
			{
				m_financial.SetValidationMessages(vi, "ToManySeries");
				return;
			}

			#endregion

			#region Validate Repeated Series Bindings

			if (HasDuplicateSeriesIndices())
			{
				m_financial.SetValidationMessages(vi, "RepeatedBindingIndex");
				return;
			}

			#endregion

			if (IsSeriesIndexOutOfRange(iSeriesNum) == false)
			{
				m_financial.SetValidationMessages(vi, "ToLittleSeries");
				return;
			}

			// vi.Hint carries the GoodSourceDataFlags that the consumer needs from the source.
			ApplyValidation(vi, (GoodSourceDataFlags)vi.Hint);
		}

		private void ApplyValidation(DravoTec.WinForms.Internal.ValidationInfo vi, GoodSourceDataFlags flags)
		{
			// no data required from source
			if (flags == 0)
			{
				vi.IsStillValid = true;
				return;
			}

			vi.IsStillValid = false;

			// Required roles are checked in the order close, low, high, open, volume. For example,
			// flags Low|High with only Close bound yields NoLowSeries.
			if ((flags & GoodSourceDataFlags.Close) != 0 && HasCloseSeriesData == false)
			{
				m_financial.SetValidationMessages(vi, "NoCloseSeries");
				return;
			}

			if ((flags & GoodSourceDataFlags.Low) != 0 && HasLowSeriesData == false)
			{
				m_financial.SetValidationMessages(vi, "NoLowSeries");
				return;
			}

			if ((flags & GoodSourceDataFlags.High) != 0 && HasHighSeriesData == false)
			{
				m_financial.SetValidationMessages(vi, "NoHighSeries");
				return;
			}

			if ((flags & GoodSourceDataFlags.Open) != 0 && HasOpenSeriesData == false)
			{
				m_financial.SetValidationMessages(vi, "NoOpenSeries");
				return;
			}

			if ((flags & GoodSourceDataFlags.Volume) != 0 && HasVolumeSeriesData == false)
			{
				m_financial.SetValidationMessages(vi, "NoVolumeSeries");
				return;
			}

			vi.IsStillValid = true;
		}

		#endregion

		internal void AttachFinancial(Financial finX)
		{
			m_financial = finX;
		}

		/// <summary>
		/// Values below -1 collapse to Unassigned. Dirty is raised only on a real change, but the
		/// user flag is set on every call, so even assigning the current value stops defaults from
		/// applying. Roles not yet set keep their value, which is Unassigned if defaults never ran.
		/// </summary>
		private void SetValue(ref int iMember, int iValue)
		{
			if (iMember != iValue)
			{
				if (iValue < -1)
					iValue = -1;

				iMember = iValue;
				IsDirty = true;
			}

			IsConfiguredByUser = true;
		}

		/// <summary>
		/// Applying defaults first means a read before any user assignment returns the computed
		/// default rather than the constructor's Unassigned.
		/// </summary>
		private int GetValue(ref int iMember)
		{
			// ensure viability of returned value - 
			// in case value is default imply a check first to see what is the default
			EnsureDefaultsApplied();

			return iMember;
		}

		/// <summary>
		/// Keeps any user configuration; only the defaulted layout is recomputed, and the count is
		/// re-read from ChartData on the next access.
		/// </summary>
		public void ResetDefaultedBinding()
		{
			m_bIsDirty = true;
			m_bDefaultsApplied = false;
			m_iSeriesNumber = Unassigned;
		}

		public void Reset()
		{
			// Returns to the constructed state: user indices cleared, defaults pending, and the
			// four-series layout set back to include volume.
			ResetDefaultedBinding();
			ResetUserBinding();
			m_bDefault4SeriesHaveVolume = true;
		}

		public void Refresh()
		{
			// Does nothing without an owner or when clean; it does not clear the dirty flag
			// itself.
			if (m_financial == null)
				return;

			if (IsDirty)
			{
				// DataChanged converts data in the Chart
				(m_financial as IDataX).DataChanged();
				// Convert the data in this gallery
				if (m_financial.Gallery.Current != Galleries.Gallery.None)
					(m_financial.Chart.GalleryAttributes as IGalleryTypeEx).ConvertData(0);
			}
		}

		#region Properties

		#region Source series indices

		internal bool IsSeriesIndexInUse(int iSeriesToCheck)
		{
			// Compares the stored fields directly without applying defaults, so a pending default
			// counts as not in use; negative values, including Unassigned, always return false.
			if (iSeriesToCheck < 0)
				return false;
			if (iSeriesToCheck == m_iLowSeriesIndex)
				return true;
			if (iSeriesToCheck == m_iOpenSeriesIndex)
				return true;
			if (iSeriesToCheck == m_iCloseSeriesIndex)
				return true;
			if (iSeriesToCheck == m_iHighSeriesIndex)
				return true;
			if (iSeriesToCheck == m_iVolumeSeriesIndex)
				return true;

			return false;
		}

		#endregion

		[DefaultValue(true)]
		public bool Default4SeriesHaveVolume
		{
			get { return m_bDefault4SeriesHaveVolume; }
			set
			{
				if (value != m_bDefault4SeriesHaveVolume)
				{
					// The flag affects only the four-series layout, but any change drops the
					// defaulted binding so that it is recomputed on the next read.
					ResetDefaultedBinding();
					m_bDefault4SeriesHaveVolume = value;
				}
			}
		}

		public int LowSeries
		{
			get	{ return GetValue(ref m_iLowSeriesIndex); }
			set	{ SetValue(ref m_iLowSeriesIndex, value);	}
		}

		public int OpenSeries
		{
			get { return GetValue(ref m_iOpenSeriesIndex); }
			set { SetValue(ref m_iOpenSeriesIndex, value); }
		}

		public int CloseSeries
		{
			get { return GetValue(ref m_iCloseSeriesIndex); }
			set { SetValue(ref m_iCloseSeriesIndex, value); }
		}

		public int HighSeries
		{
			get { return GetValue(ref m_iHighSeriesIndex); }
			set { SetValue(ref m_iHighSeriesIndex, value); }
		}

		public int VolumeSeries
		{
			get { return GetValue(ref m_iVolumeSeriesIndex); }
			set { SetValue(ref m_iVolumeSeriesIndex, value); }
		}

		internal bool HasUserConfiguration()
		{
			return IsConfiguredByUser;
		}

		/// <summary>
		/// Follows the component model ShouldSerialize convention: the designer persists index
		/// properties only when the user set them.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeLowSeries()
		{
			return HasUserConfiguration();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeOpenSeries()
		{
			return HasUserConfiguration();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeCloseSeries()
		{
			return HasUserConfiguration();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeHighSeries()
		{
			return HasUserConfiguration();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeVolumeSeries()
		{
			return HasUserConfiguration();
		}

		#endregion
		#region Used by the renderer
		/// <summary>
		/// Named roles return their bound index or Unassigned. Any other code is taken as a direct
		/// series index, accepted only from 0 to SeriesNumber-1. With 3 series, code 2 returns 2
		/// and code 3 returns Unassigned.
		/// </summary>
		internal int GetSeriesIndex(SourceData dataCode)
		{
			switch (dataCode)
			{
				case SourceData.LowPrice:
					if (HasLowSeriesData == false)
						return Unassigned;
					return LowSeries;

				case SourceData.OpenPrice:
					if (HasOpenSeriesData == false)
						return Unassigned;
					return OpenSeries;

				case SourceData.ClosePrice:
					if (HasCloseSeriesData == false)
						return Unassigned;
					return CloseSeries;

				case SourceData.HighPrice:
					if (HasHighSeriesData == false)
						return Unassigned;
					return HighSeries;

				case SourceData.Volume:
					if (HasVolumeSeriesData == false)
						return Unassigned;
					return VolumeSeries;

				default:
					int iSeries = (int)dataCode;
					if (iSeries < 0)
						return Unassigned;
					if (iSeries >= SeriesNumber)
						return Unassigned;
					return iSeries;
			}
		}
		#endregion

		internal void UpdateSeriesNumber()
		{
			// OnSeriesNumberChanged must run before the cached count is replaced, because it
			// compares against the old value to decide whether to reset the defaults.
			if (ChartData.LabelCount != SeriesNumber)
			{
				OnSeriesNumberChanged(ChartData.LabelCount);
				SeriesNumber = ChartData.LabelCount;
			}
		}

		internal void OnSeriesNumberChanged(int iSeriesNumber)
		{
			if (iSeriesNumber != SeriesNumber)
				ResetDefaultedBinding();
		}

		internal void EnsureDefaultsApplied()
		{
			// User configuration always wins; otherwise defaults are computed once, until a reset
			// clears m_bDefaultsApplied.
			if (IsConfiguredByUser == false && m_bDefaultsApplied == false)
				ApplyDefaultSeriesIndices(SeriesNumber);
		}

		internal void ApplyDefaultSeriesIndices(int iSeriesNumber)
		{
			// Clears all indices and the user flag before filling, so any role not listed for a
			// count stays Unassigned.
			ResetUserBinding();

			if (iSeriesNumber == 1)
			{
				m_iCloseSeriesIndex = 0;
			}
			else if (iSeriesNumber == 2)
			{
				m_iCloseSeriesIndex = 0;
				m_iVolumeSeriesIndex = 1;
			}
			else if (iSeriesNumber == 3)
			{
				m_iLowSeriesIndex = 0;
				m_iCloseSeriesIndex = 1;
				m_iHighSeriesIndex = 2;
			}
			else if (iSeriesNumber == 4)
			{
				m_iLowSeriesIndex = 0;
				// With four series, the layout is low, close, high, volume by default, or low,
				// open, close, high when Default4SeriesHaveVolume is false.
				if (Default4SeriesHaveVolume == true)
				{
					m_iCloseSeriesIndex = 1;
					m_iHighSeriesIndex = 2;
					m_iVolumeSeriesIndex = 3;
				}
				else
				{
					m_iOpenSeriesIndex = 1;
					m_iCloseSeriesIndex = 2;
					m_iHighSeriesIndex = 3;
				}
			}
			else if (iSeriesNumber != 0)
			{
				// Five or more series, or a negative count, bind the first five in low, open,
				// close, high, volume order, and extra series stay unbound. Zero series leaves
				// every role Unassigned.
				m_iLowSeriesIndex = 0;
				m_iOpenSeriesIndex = 1;
				m_iCloseSeriesIndex = 2;
				m_iHighSeriesIndex = 3;
				m_iVolumeSeriesIndex = 4;
			}
			// Marked as applied even for zero series, so an empty chart is not re-evaluated on
			// every read until a reset.
			m_bDefaultsApplied = true;
		}

		private void ResetUserBinding()
		{
			m_iLowSeriesIndex = m_iOpenSeriesIndex = m_iCloseSeriesIndex = m_iHighSeriesIndex = m_iVolumeSeriesIndex = Unassigned;
			m_bIsConfiguredByUser = false;
		}

		/// <summary>
		/// Marks a role with no source series; SetValue clamps lower values to it.
		/// </summary>
		public const int Unassigned = -1;
	}
}
