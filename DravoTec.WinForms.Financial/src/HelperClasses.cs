/*
 * Supplies chart series values tick by tick through IValueSeries sources: a fixed empty source, a
 * bounds-checked reader over a data array, and a delegate-backed source, each falling back to
 * Data.Hidden. SharedState keeps one static Hashtable common to every instance.
 */
namespace DravoTec.WinForms.Financial
{
	using DravoTec.WinForms.Internal;
	using System.Collections;

	internal class BoundDataArray : DataArray
	{
		public BoundDataArray(IDataEx data, bool isMissing)
			: base(data, isMissing)
		{

		}
	}

	internal class NullSeries : IValueSeries
	{
		public NullSeries()
		{
		}

		public double GetValue(int series)
		{
			// Data.Hidden is the value returned when a series has no data, shared by every value source
			// here.
			return Data.Hidden;
		}
	}

	internal class ColumnSeries : IValueSeries
	{
		DravoTec.WinForms.Internal.IDataArrayEx data;
		int _tick;
		int _series;
		/// <summary>
		/// The tick argument is an exclusive upper bound for later reads, not a position; with tick
		/// 10, ticks 0 to 9 reach the array and tick 10 gives Hidden.
		/// </summary>
		public ColumnSeries(DravoTec.WinForms.Internal.IDataArrayEx data, int tick, int series)
		{
			this.data = data;
			_tick = tick;
			_series = series;
		}
		public double GetValue(int tick)
		{
			if (data != null)
				if (_series >= 0)
					if (_series < data.Data.Series)
						if (tick >= 0)
							if (tick < _tick)
								return data[_series, tick];
			return Data.Hidden;
		}
	}

	internal class CallbackSeries : IValueSeries
	{
		ValueRequestHandler dataDelegate;
		object[] args;
		public CallbackSeries(ValueRequestHandler dataDelegate, object[] args)
		{
			this.dataDelegate = dataDelegate;
			this.args = args;
		}

		public double GetValue(int tick)
		{
			double value;
			// A false return from the delegate, like a negative tick, yields Hidden and discards
			// the out value.
			if (dataDelegate != null && tick >= 0)
				if (dataDelegate(tick, this, out value, args))
					return value;
			return Data.Hidden;
		}
	}

	internal class SharedState
	{
		static private Hashtable m_cached;
		static public Hashtable GetTable()
		{
			return m_cached;
		}
		static public void SetTable(Hashtable value)
		{
			m_cached = value;
		}

		public SharedState()
		{
		}
	}
}
