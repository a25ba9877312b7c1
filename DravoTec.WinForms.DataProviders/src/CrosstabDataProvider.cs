/*
 * Pivots the rows of a wrapped data provider into a crosstab: each row's Series field selects a
 * series index, its Point field or fields select a point index, and its Value and FromValue fields
 * are converted to double. TransformFieldMap must run first. It stores the caller's field map,
 * validates and analyzes it, and returns a replacement map naming the synthetic Series, Point,
 * Value, Label or XValue, and FromValue columns that GetItemProperties describes. Each read of
 * Current then fills the internal current* and index fields from the wrapped provider's row and
 * returns this provider. Setting Position to -1 resets the point state, and PostColumnItems
 * returns the collected series headings in index order.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Data;
using System.Globalization;
using System.Reflection;
using System.Text;
using System.Runtime.CompilerServices;
namespace DravoTec.WinForms.DataProviders
{
	[TypeConverter(typeof(Internal.InstanceDescriptorConverter))]
	public class CrosstabDataProvider : Internal.IDataProviderEx
	{
		private CultureInfo culture;
		private string dateFormat;
		private object dataSource;
		private Internal.IDataProvider dataProvider;
		private string separator;
		internal double currentValue;
		internal double currentFromValue;
		/// <summary>
		/// Raw row heading of the current row, or the joined text when several Point fields are
		/// mapped.
		/// </summary>
		internal object currentPointKey;
		private string currentPointLabel;
		/// <summary>
		/// Stays -1 after construction or a Position reset until Current assigns a zero-based index
		/// through SetPoint or SetCompressedPoint.
		/// </summary>
		internal int pointIndex;
		internal int seriesIndex;
		/// <summary>
		/// Maps a column heading to its series index in first-seen order, with DBNull standing for
		/// a null heading. It survives a Position reset and is cleared only by PostColumnItems.
		/// </summary>
		private System.Collections.Hashtable seriesIndices;
		private System.Collections.Hashtable pointIndices;
		/// <summary>
		/// Maps a series heading to the last point index handed out for it in CompressedXValues
		/// mode.
		/// </summary>
		private System.Collections.Hashtable seriesPointCounts;
		private TypeCode valueTypeCode;
		private TypeCode fromValueTypeCode;
		/// <summary>
		/// Set by AnalyzeFieldMap when more than one mapped Point field exists in the source. The
		/// Point values are then joined into one text key.
		/// </summary>
		private bool compositeRowHeading;
		private Type rowHeadingType;
		private FieldMapCollection fieldMap;
		private string nullColumnHeading;
		internal bool isNullValue;
		internal bool isNullFromValue;
		private bool hasFromValue;
		/// <summary>
		/// A single delegate instance, so the removal in UnhookDataProvider matches the one added
		/// in HookDataProvider.
		/// </summary>
		private Internal.DataChangedEventHandler dataChangedHandler;
		private RowHeadingSettings rowHeadingSettings;
		private bool forceRandomData;
		private Internal.DataChangedEventHandler dataChanged;
		public class CrossTabConverter : TypeConverter
		{
			public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
			{
				if (destinationType == typeof(InstanceDescriptor))
				{
					return true;
				}
				return base.CanConvertTo(context, destinationType);
			}
			public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
			{
				if (destinationType == typeof(InstanceDescriptor))
				{
					// An empty Type array selects the parameterless constructor. Passing
					// isComplete false makes the designer serializer write the settable properties
					// after the constructor call.
					ConstructorInfo constructorInfo = typeof(CrosstabDataProvider).GetConstructor(new Type[0]);
					return new InstanceDescriptor(constructorInfo, new object[0], false);
				}
				return base.ConvertTo(context, culture, value, destinationType);
			}
			public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes)
			{
				return TypeDescriptor.GetProperties(value, attributes);
			}
			public override bool GetPropertiesSupported(ITypeDescriptorContext context)
			{
				return true;
			}
		}
		public CrosstabDataProvider()
		{
			culture = new CultureInfo("en-US");
			dateFormat = null;
			rowHeadingSettings = RowHeadingSettings.Auto;
			dataProvider = null;
			fieldMap = null;
			separator = null;
			currentValue = 0.0;
			currentFromValue = 0.0;
			currentPointKey = null;
			currentPointLabel = null;
			pointIndex = -1;
			seriesIndex = -1;
			seriesIndices = new System.Collections.Hashtable();
			pointIndices = new System.Collections.Hashtable();
			seriesPointCounts = new System.Collections.Hashtable();
			compositeRowHeading = false;
			// Heading that PostColumnItems gives the series collected from rows whose Series field
			// was null.
			nullColumnHeading = ResourceStrings.GetString("Other");
			isNullValue = false;
			isNullFromValue = false;
			hasFromValue = false;
			dataChangedHandler = new Internal.DataChangedEventHandler(OnDataChanged);
		}
		public CrosstabDataProvider(object dataSource) : this()
		{
			DataSource = dataSource;
		}
		[DefaultValue(null)]
		public string DateFormat
		{
			get
			{
				return dateFormat;
			}
			set
			{
				dateFormat = value;
			}
		}
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CultureInfo Culture
		{
			get
			{
				return culture;
			}
			set
			{
				culture = value;
			}
		}
		[DefaultValue(RowHeadingSettings.Auto)]
		public RowHeadingSettings RowHeadingSettings
		{
			get
			{
				return rowHeadingSettings;
			}
			set
			{
				rowHeadingSettings = value;
			}
		}
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string NullColumnHeading
		{
			get
			{
				return nullColumnHeading;
			}
			set
			{
				nullColumnHeading = value;
			}
		}
		public object DataSource
		{
			get
			{
				// Reading the property also triggers provider detection when none has been
				// detected yet.
				AttachDataSource(dataSource);
				return dataSource;
			}
			set
			{
				dataSource = value;
				// Unhooking must come before clearing dataProvider; otherwise the old provider
				// stays subscribed. Clearing is needed because AttachDataSource returns early
				// while a provider is set.
				UnhookDataProvider();
				dataProvider = null;
				AttachDataSource(dataSource);
			}
		}
		internal void UnhookDataProvider()
		{
			// Tests the same flag as HookDataProvider, so only providers that were subscribed are
			// unsubscribed.
			if (dataProvider != null && (dataProvider.Flags & Internal.DataProviderFlags.RequiredDataSize) != 0)
			{
				dataProvider.DataChanged -= dataChangedHandler;
			}
		}
		internal void HookDataProvider()
		{
			if (dataProvider != null && (dataProvider.Flags & Internal.DataProviderFlags.RequiredDataSize) != 0)
			{
				dataProvider.DataChanged += dataChangedHandler;
			}
		}
		[DefaultValue(null)]
		public string Separator
		{
			get
			{
				return separator;
			}
			set
			{
				separator = value;
			}
		}
		private void AttachDataSource(object source)
		{
			AttachDataSource(source, null);
		}
		private void AttachDataSource(object source, Chart chart)
		{
			// An already detected provider is kept; the DataSource setter drops it, so a new source
			// is detected again.
			if (source == null || dataProvider != null)
			{
				return;
			}
			UnhookDataProvider();
			// A chart is passed only from GetDataSource; the DataSource property passes null.
			dataProvider = DataSourceSettings.DetectDataProvider(source, chart);
			HookDataProvider();
		}

		#region IDataProvider
		object Internal.IDataProvider.Current
		{
			get
			{
				if (dataProvider == null)
				{
					return null;
				}
				// Composite heading text is built in field-map order, with null values skipped.
				// For example, Region "North" and Int32 Year 2020 with Separator " / " give "North
				// / 2020"; with a null or empty Separator they give "North2020".
				StringBuilder rowHeadingText = new StringBuilder(256);
				object rowHeading = null;
				object fromValue = null;
				object dataValue = null;
				object series = null;
				isNullValue = false;
				isNullFromValue = false;
				object current = dataProvider.Current;
				PropertyDescriptorCollection properties = dataProvider.GetItemProperties();
				// Iterates the caller's original map stored by TransformFieldMap, not the returned
				// one. Mapped names that are absent from the source's properties are silently
				// skipped.
				foreach (FieldMap field in fieldMap)
				{
					PropertyDescriptor property = properties.Find(field.Name, true);
					if (property == null)
					{
						continue;
					}
					TypeCode typeCode = Type.GetTypeCode(property.PropertyType);
					object fieldValue = property.GetValue(current);
					switch (field.Usage)
					{
					case FieldUsage.Value:
						dataValue = fieldValue;
						break;
					case FieldUsage.FromValue:
						fromValue = fieldValue;
						break;
					case FieldUsage.Series:
						// A null series becomes DBNull because Hashtable rejects null keys. It
						// still becomes its own series.
						series = fieldValue != null ? fieldValue : DBNull.Value;
						break;
					case FieldUsage.Point:
						if (!compositeRowHeading)
						{
							rowHeading = fieldValue;
						}
						else if (fieldValue != null)
						{
							if (rowHeadingText.Length != 0 && separator != null && separator != "")
							{
								rowHeadingText.Append(separator);
							}
							rowHeadingText.Append(ToText(fieldValue, typeCode));
						}
						break;
					}
				}
				// This check runs only when no composite text was built. A missing heading,
				// including composite rows whose Point fields are all null, or a DBNull heading
				// throws.
				if (rowHeadingText.Length == 0)
				{
					if (rowHeading == null)
					{
						throw new Exception(ResourceStrings.GetString("RowHeadingRequired"));
					}
					if (rowHeading == DBNull.Value)
					{
						throw new Exception(ResourceStrings.GetString("NoNullValues"));
					}
				}
				// Composite rows key points by joined text. CompressedXValues numbers points per
				// series in arrival order. Every other setting shares one point index per distinct
				// heading across all series.
				if (compositeRowHeading)
				{
					SetPoint(rowHeadingText.ToString());
				}
				else if (rowHeadingSettings == RowHeadingSettings.CompressedXValues)
				{
					SetCompressedPoint(rowHeading, series);
				}
				else
				{
					SetPoint(rowHeading);
				}
				SetSeries(series);
				if (dataValue == null || dataValue == DBNull.Value)
				{
					isNullValue = true;
				}
				else
				{
					// Converts using the type code recorded by AnalyzeFieldMap, so the boxed value
					// must match that type exactly.
					currentValue = ToDouble(valueTypeCode, dataValue);
				}
				if (hasFromValue && (fromValue == null || fromValue == DBNull.Value))
				{
					isNullFromValue = true;
					return this;
				}
				currentFromValue = ToDouble(fromValueTypeCode, fromValue);
				return this;
			}
		}
		FieldUsage Internal.IDataProviderEx.CurrentFieldUsage
		{
			get
			{
				return FieldUsage.NotUsed;
			}
			set
			{
			}
		}
		Internal.IDataProvider Internal.IDataProviderEx.DataProvider
		{
			get
			{
				return dataProvider;
			}
		}
		bool Internal.IDataProviderEx.ForceRandomData
		{
			get
			{
				return forceRandomData;
			}
			set
			{
				forceRandomData = value;
			}
		}
		object Internal.IDataProviderEx.GetDataSource(Chart chart)
		{
			AttachDataSource(dataSource, chart);
			return dataSource;
		}
		void Internal.IDataProviderEx.SetDataSource(object source)
		{
			DataSource = source;
		}
		PropertyDescriptorCollection Internal.IDataProvider.GetItemProperties()
		{
			// Column order matches the map built by TransformFieldMap: Series, Point, Value, then
			// Label or XValue, then FromValue. rowHeadingType comes from AnalyzeFieldMap.
			PropertyDescriptor[] properties = new PropertyDescriptor[hasFromValue ? 5 : 4];
			properties[0] = new PropertyDescriptorImpl("Series", typeof(int));
			properties[1] = new PropertyDescriptorImpl("Point", typeof(int));
			properties[2] = new PropertyDescriptorImpl("Value", typeof(double));
			properties[3] = new PropertyDescriptorImpl(UseXValues ? "XValue" : "Label", compositeRowHeading ? typeof(string) : rowHeadingType);
			if (hasFromValue)
			{
				properties[4] = new PropertyDescriptorImpl("FromValue", typeof(double));
			}
			return new PropertyDescriptorCollection(properties);
		}
		int Internal.IDataProvider.Position
		{
			get
			{
				return -1;
			}
			set
			{
				// The getter always reports -1; only an assignment of -1 resets state and rewinds
				// the wrapped provider, and other values are ignored.
				if (value != -1 || dataProvider == null)
				{
					return;
				}
				dataProvider.Position = -1;
				currentValue = 0.0;
				currentFromValue = 0.0;
				currentPointKey = null;
				currentPointLabel = null;
				pointIndex = -1;
				seriesIndex = -1;
				// Point indices and the compressed per-series point counts restart on reset, but
				// series indices are kept until PostColumnItems clears them.
				pointIndices = new System.Collections.Hashtable();
				seriesPointCounts = new System.Collections.Hashtable();
				isNullValue = false;
				isNullFromValue = false;
				// hasFromValue is set again only by ValidateFieldMap, so FromValue is read again
				// only after TransformFieldMap runs.
				hasFromValue = false;
			}
		}
		int Internal.IDataProvider.Count
		{
			get
			{
				// The row count is not known in advance because rows are pivoted while reading.
				return -1;
			}
		}
		bool Internal.IDataProvider.MoveNext()
		{
			if (dataProvider == null)
			{
				return false;
			}
			try
			{
				return dataProvider.MoveNext();
			}
			catch
			{
				return false;
			}
		}
		Internal.DataProviderFlags Internal.IDataProvider.Flags
		{
			get
			{
				return Internal.DataProviderFlags.RequiredDataSize | Internal.DataProviderFlags.SeriesCount | Internal.DataProviderFlags.MaxPointCount;
			}
		}
		private event Internal.DataChangedEventHandler DataChanged
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				this.dataChanged += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				this.dataChanged -= value;
			}
		}
		/// <summary>
		/// Re-raises the wrapped provider's change notice with this provider as sender. Both the
		/// private event and the interface event store their handlers in dataChanged.
		/// </summary>
		protected void OnDataChanged(object sender, Internal.DataChangedEventArgs e)
		{
			var handler = this.dataChanged;
			if (handler != null)
			{
				handler(this, e);
			}
		}
		event Internal.DataChangedEventHandler Internal.IDataProvider.DataChanged
		{
			add
			{
				dataChanged += value;
			}
			remove
			{
				dataChanged -= value;
			}
		}
		/// <summary>
		/// Composite headings always become labels. XValues and CompressedXValues force X values.
		/// Otherwise a DateTime heading column uses X values unless DatesAsLabels is set, so Auto
		/// with a DateTime column yields XValue.
		/// </summary>
		private bool UseXValues
		{
			get
			{
				if (compositeRowHeading)
				{
					return false;
				}
				if (rowHeadingSettings == RowHeadingSettings.XValues || rowHeadingSettings == RowHeadingSettings.CompressedXValues)
				{
					return true;
				}
				if (rowHeadingType != typeof(DateTime))
				{
					return false;
				}
				return rowHeadingSettings != RowHeadingSettings.DatesAsLabels;
			}
		}
		FieldMapCollection Internal.IDataProviderEx.TransformFieldMap(FieldMapCollection fields)
		{
			fieldMap = fields;
			// Returns null without validating when the map is empty or no source or provider is
			// attached. Otherwise validation can throw.
			if (FieldMapCollection.IsNullOrEmpty(fieldMap) || dataProvider == null || dataSource == null)
			{
				return null;
			}
			AnalyzeFieldMap();
			FieldMapCollection result = new FieldMapCollection();
			result.Add(new FieldMap("Series", FieldUsage.Series));
			result.Add(new FieldMap("Point", FieldUsage.Point));
			result.Add(new FieldMap("Value", FieldUsage.Value));
			if (!UseXValues)
			{
				result.Add(new FieldMap("Label", FieldUsage.Label));
			}
			else
			{
				result.Add(new FieldMap("XValue", FieldUsage.XValue));
			}
			if (hasFromValue)
			{
				result.Add(new FieldMap("FromValue", FieldUsage.FromValue));
			}
			return result;
		}
		PropertyDescriptorCollection Internal.IDataProviderEx.PostColumnItems()
		{
			// SetSeries hands out indices equal to the table's count, so they cover 0 to Count-1
			// and fill every slot. Headings "A", null, "B" seen in that order give columns "A",
			// NullColumnHeading, "B".
			PropertyDescriptor[] columns = new PropertyDescriptor[seriesIndices.Count];
			foreach (object heading in seriesIndices.Keys)
			{
				int index = (int) seriesIndices[heading];
				columns[index] = new PropertyDescriptorImpl(heading != DBNull.Value ? heading.ToString() : nullColumnHeading, typeof(string));
			}
			// Clearing restarts series numbering for the next pass.
			seriesIndices = new System.Collections.Hashtable();
			return new PropertyDescriptorCollection(columns);
		}
		bool Internal.IDataProviderEx.DynamicSeriesIndex
		{
			get
			{
				return false;
			}
		}
		int Internal.IDataProviderEx.Series
		{
			get
			{
				return seriesIndex;
			}
			set
			{
				// Series index is read-only here; it is derived from the rows in Current.
				throw new NotSupportedException("Needs DataProviderFlags.RequiredDataSize in IDataProvider.Flags");
			}
		}
		int Internal.IDataProviderEx.Points
		{
			get
			{
				return pointIndex;
			}
			set
			{
				throw new NotSupportedException("Needs DataProviderFlags.RequiredDataSize in IDataProvider.Flags");
			}
		}
		private void SetPoint(object rowHeading)
		{
			if (pointIndices.ContainsKey(rowHeading))
			{
				pointIndex = (int) pointIndices[rowHeading];
			}
			else
			{
				// A new heading takes the current count as its index, so headings 2019, 2020, 2019
				// get points 0, 1, 0.
				pointIndex = pointIndices.Count;
				pointIndices.Add(rowHeading, pointIndex);
			}
			currentPointLabel = rowHeading.ToString();
			currentPointKey = rowHeading;
		}
		private void SetCompressedPoint(object rowHeading, object series)
		{
			// Counts rows per series regardless of heading value. Three rows of series A get
			// points 0, 1, 2, and the first row of series B gets 0.
			if (seriesPointCounts.ContainsKey(series))
			{
				int count = (int) seriesPointCounts[series];
				pointIndex = count = count + 1;
				seriesPointCounts[series] = count;
			}
			else
			{
				seriesPointCounts.Add(series, 0);
				pointIndex = 0;
			}
			currentPointLabel = rowHeading.ToString();
			currentPointKey = rowHeading;
		}
		private void SetSeries(object columnHeading)
		{
			if (seriesIndices.ContainsKey(columnHeading))
			{
				seriesIndex = (int) seriesIndices[columnHeading];
				return;
			}
			seriesIndex = seriesIndices.Count;
			seriesIndices.Add(columnHeading, seriesIndex);
		}
		/// <summary>
		/// Checks only that the map names Point, Series and Value usages, not that those columns
		/// exist in the source. A mapped FromValue turns hasFromValue on.
		/// </summary>
		private void ValidateFieldMap()
		{
			bool hasPoint = false;
			bool hasSeries = false;
			bool hasValue = false;
			foreach (FieldMap field in fieldMap)
			{
				if (field.Usage == FieldUsage.Point)
				{
					hasPoint = true;
				}
				else if (field.Usage == FieldUsage.Series)
				{
					hasSeries = true;
				}
				else if (field.Usage == FieldUsage.Value)
				{
					hasValue = true;
				}
				else if (field.Usage == FieldUsage.FromValue)
				{
					hasFromValue = true;
				}
			}
			if (!hasPoint)
			{
				throw new Exception(ResourceStrings.GetString("RowHeadingNotFound"));
			}
			if (!hasSeries)
			{
				throw new Exception(ResourceStrings.GetString("ColumnHeadingNotFound"));
			}
			if (!hasValue)
			{
				throw new Exception(ResourceStrings.GetString("ValueHeadingNotFound"));
			}
		}

		private void AnalyzeFieldMap()
		{
			ValidateFieldMap();
			bool rowHeadingFound = false;
			PropertyDescriptorCollection properties = dataProvider.GetItemProperties();
			foreach (FieldMap field in fieldMap)
			{
				PropertyDescriptor property = properties.Find(field.Name, true);
				if (property == null)
				{
					continue;
				}
				TypeCode typeCode = Type.GetTypeCode(property.PropertyType);
				FieldUsage usage = field.Usage;
				if (usage == FieldUsage.Value)
				{
					valueTypeCode = typeCode;
					continue;
				}
				switch (usage)
				{
				case FieldUsage.FromValue:
					fromValueTypeCode = typeCode;
					break;
				case FieldUsage.Point:
					if (!rowHeadingFound)
					{
						rowHeadingType = property.PropertyType;
						rowHeadingFound = true;
					}
					else
					{
						compositeRowHeading = true;
					}
					break;
				}
			}
		}
		/// <summary>
		/// Each case unboxes to the exact type of its code. DateTime becomes an OLE Automation
		/// date, so 1900-01-01 gives 2.0. Strings are parsed with Culture, so "1,234.5" under en-US
		/// gives 1234.5. Type codes without a case give 0.
		/// </summary>
		private double ToDouble(TypeCode typeCode, object value)
		{
			switch (typeCode)
			{
			case TypeCode.Boolean:
				return (bool) value ? 1 : 0;
			case TypeCode.Char:
				return (char) value;
			case TypeCode.SByte:
				return (sbyte) value;
			case TypeCode.Byte:
				return (byte) value;
			case TypeCode.Int16:
				return (short) value;
			case TypeCode.UInt16:
				return (ushort) value;
			case TypeCode.Int32:
				return (int) value;
			case TypeCode.UInt32:
				return (uint) value;
			case TypeCode.Int64:
				return (long) value;
			case TypeCode.UInt64:
				return (ulong) value;
			case TypeCode.Single:
				return (float) value;
			case TypeCode.Double:
				return (double) value;
			case TypeCode.Decimal:
				return decimal.ToDouble((decimal) value);
			case TypeCode.DateTime:
				return ((DateTime) value).ToOADate();
			case TypeCode.String:
				return double.Parse((string) value, culture);
			default:
				return 0;
			}
		}
		/// <summary>
		/// Only the listed types are formatted with Culture, and DateTime uses DateFormat, where
		/// null means the general format. All other types fall back to a plain ToString call.
		/// </summary>
		private string ToText(object value, TypeCode typeCode)
		{
			switch (typeCode)
			{
			case TypeCode.Boolean:
				return ((bool) value).ToString(culture);
			case TypeCode.Byte:
				return ((byte) value).ToString(culture);
			case TypeCode.Int16:
				return ((short) value).ToString(culture);
			case TypeCode.Int32:
				return ((int) value).ToString(culture);
			case TypeCode.Single:
				return ((float) value).ToString(culture);
			case TypeCode.Double:
				return ((double) value).ToString(culture);
			case TypeCode.DateTime:
				return ((DateTime) value).ToString(dateFormat, culture);
			default:
				return value.ToString();
			}
		}
		#endregion
	}
}
