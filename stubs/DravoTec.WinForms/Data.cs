// Stand-in for the missing chart core (DravoTec.WinForms): the chart's data (series x points of Y and X values,
// point labels), compaction, and binding to a data source. Written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms
{
    public interface IDataArray
    {
        double this[int series, int point] { get; set; }
        double this[int point] { get; set; }
        CompactFormulaHandler CompactFormula { get; set; }
        bool HasData { get; }
        bool Shared { get; }
    }

    public delegate double CompactFormulaHandler(IDataArray array, int series, int first, int last);

    // The formulas take the points first..last (both included) of one series; hidden points are skipped.
    public static class CompactFormulas
    {
        public static double First(IDataArray a, int s, int first, int last) { for (int i = first; i <= last; i++) if (a[s, i] != Data.Hidden) return a[s, i]; return Data.Hidden; }
        public static double Last(IDataArray a, int s, int first, int last) { for (int i = last; i >= first; i--) if (a[s, i] != Data.Hidden) return a[s, i]; return Data.Hidden; }
        public static double Max(IDataArray a, int s, int first, int last) { double r = Data.Hidden; for (int i = first; i <= last; i++) { double v = a[s, i]; if (v != Data.Hidden && (r == Data.Hidden || v > r)) r = v; } return r; }
        public static double Min(IDataArray a, int s, int first, int last) { double r = Data.Hidden; for (int i = first; i <= last; i++) { double v = a[s, i]; if (v != Data.Hidden && (r == Data.Hidden || v < r)) r = v; } return r; }
    }

    public class DataArray : IDataArrayEx
    {
        readonly List<double[]> values = new List<double[]>();
        IDataEx data;
        bool hasData;

        public DataArray() { }
        public DataArray(IDataEx data, bool shared) { this.data = data; Shared = shared; }

        public double this[int series, int point]
        {
            get { return series >= 0 && series < values.Count && point >= 0 && point < values[series].Length ? values[series][point] : WinForms.Data.Hidden; }
            set
            {
                if (series < 0 || point < 0) throw new ArgumentOutOfRangeException();
                Grow(series + 1, point + 1);
                values[series][point] = value; hasData = true;
                Data d = data as Data;
                if (d != null) d.Touch(series + 1, point + 1);
            }
        }
        public double this[int point] { get { return this[0, point]; } set { this[0, point] = value; } }

        void Grow(int series, int points)
        {
            while (values.Count < series) values.Add(NewRow(0));
            for (int s = 0; s < values.Count; s++)
                if (values[s].Length < points)
                {
                    double[] row = NewRow(Math.Max(points, values[s].Length * 2));
                    Array.Copy(values[s], row, values[s].Length);
                    values[s] = row;
                }
        }
        static double[] NewRow(int n) { double[] r = new double[n]; for (int i = 0; i < n; i++) r[i] = WinForms.Data.Hidden; return r; }

        public void SetSize(int series, int points, bool keep)
        {
            if (!keep) { values.Clear(); hasData = false; }
            Grow(series, points);
        }
        public void Clear() { values.Clear(); hasData = false; }
        public CompactFormulaHandler CompactFormula { get; set; }
        public bool HasData { get { return hasData; } }
        public bool Shared { get; private set; }
        public IDataEx Data { get { return data; } set { data = value; } }
    }

    public class LabelCollection : AxisLabels { }

    public class Data : IDataEx
    {
        public const double Hidden = 1e108;
        internal Chart Chart;
        int series, points;
        readonly DataArray y, x;
        Data compacted;
        double compactedBy;
        double compactedFrom;   // on a compacted copy: the factor its source was compacted by

        internal Data(Chart chart)
        {
            Chart = chart; y = new DataArray(this, false); x = new DataArray(this, true); Labels = new LabelCollection();
        }

        public int Series
        {
            get { return series; }
            set { series = Math.Max(0, value); if (Chart != null) Chart.SyncSeries(series); Changed(); }
        }
        public int Points { get { return points; } set { points = Math.Max(0, value); Changed(); } }
        public IDataArray Y { get { return y; } }
        public IDataArray X { get { return x; } }
        public LabelCollection Labels { get; private set; }

        internal void Touch(int s, int p)
        {
            if (s > series) Series = s;
            if (p > points) points = p;
            Changed();
        }
        void Changed() { compacted = null; if (Chart != null) Chart.Invalidate(); }

        public void Clear()
        {
            y.Clear(); x.Clear(); Labels.Clear(); series = points = 0; compacted = null; compactedBy = 0;
            if (Chart != null) { Chart.Points.Clear(); Chart.Invalidate(); }
        }
        public void CommitChanges() { if (Chart != null) Chart.Invalidate(); }
        public SeriesAttributesCollection GetSeriesAttributes() { return Chart != null ? Chart.Series : null; }

        // Groups every 'by' points into one, using each array's compact formula (the last value by default).
        public void Compact(double by)
        {
            compactedBy = by;
            compacted = null;
            if (Chart != null) Chart.Invalidate();
        }
        public void UndoCompact() { compactedBy = 0; compacted = null; if (Chart != null) Chart.Invalidate(); }

        public bool Compacted { get { return compactedBy > 1; } }
        // The factor the data was compacted by: 0 when it never was (the financial extension reads 0 as no compression).
        public double CompactedBy { get { return Compacted ? compactedBy : compactedFrom; } }
        public IDataEx CompactedData { get { return Effective; } }

        internal Data Effective
        {
            get
            {
                if (!Compacted) return this;
                if (compacted != null) return compacted;
                int by = (int)Math.Round(compactedBy);
                Data c = new Data(null);
                int n = (points + by - 1) / by;
                c.series = series; c.points = n; c.compactedFrom = compactedBy;
                for (int s = 0; s < series; s++)
                    for (int j = 0; j < n; j++)
                    {
                        int first = j * by, last = Math.Min(points, first + by) - 1;
                        c.y[s, j] = (y.CompactFormula ?? CompactFormulas.Last)(y, s, first, last);
                        if (x.HasData) c.x[s, j] = (x.CompactFormula ?? CompactFormulas.First)(x, s, first, last);
                    }
                for (int j = 0; j < n; j++) c.Labels[j] = Labels[j * by];
                return compacted = c;
            }
        }
    }

    public class FieldMap
    {
        public FieldMap() { }
        public FieldMap(string name, FieldUsage usage) { Name = name; Usage = usage; }
        public string Name { get; set; }
        public FieldUsage Usage { get; set; }
    }

    public class FieldMapCollection : CollectionBase
    {
        public FieldMap this[int index] { get { return (FieldMap)List[index]; } }
        public int Add(FieldMap field) { return List.Add(field); }
        public static bool IsNullOrEmpty(FieldMapCollection fields) { return fields == null || fields.Count == 0; }
    }

    // A column of a data provider: reads its value by name from a row (dictionary, DataRowView) or an object.
    public class PropertyDescriptorImpl : PropertyDescriptor
    {
        readonly Type type;
        public PropertyDescriptorImpl(string name, Type type) : base(name, null) { this.type = type; }
        public override Type ComponentType { get { return typeof(object); } }
        public override bool IsReadOnly { get { return true; } }
        public override Type PropertyType { get { return type; } }
        public override bool CanResetValue(object component) { return false; }
        public override void ResetValue(object component) { }
        public override void SetValue(object component, object value) { throw new NotSupportedException(); }
        public override bool ShouldSerializeValue(object component) { return false; }
        public override object GetValue(object component)
        {
            IDictionary d = component as IDictionary;
            if (d != null) return d[Name];
            DataRowView r = component as DataRowView;
            if (r != null) return r[Name];
            PropertyDescriptor p = component != null ? TypeDescriptor.GetProperties(component).Find(Name, true) : null;
            return p != null ? p.GetValue(component) : null;
        }
    }

    public class DataSourceSettings
    {
        readonly Chart chart;
        object source;
        internal DataSourceSettings(Chart chart) { this.chart = chart; Fields = new FieldMapCollection(); }
        public FieldMapCollection Fields { get; private set; }
        public object DataSource { get { return source; } set { source = value; chart.BindData(value); } }

        public static IDataProvider DetectDataProvider(object source, Chart chart)
        {
            IDataProvider p = source as IDataProvider;
            if (p != null) return p;
            IListSource ls = source as IListSource;
            if (ls != null) return new DataProviders.ListProvider(ls.GetList());
            IList list = source as IList;
            if (list != null) return new DataProviders.ListProvider(list);
            IEnumerable e = source as IEnumerable;
            if (e != null && !(source is string)) { ArrayList a = new ArrayList(); foreach (object o in e) a.Add(o); return new DataProviders.ListProvider(a); }
            return null;
        }
    }
}

namespace DravoTec.WinForms.DataProviders
{
    // Each item of the list is one point; its properties are the columns.
    public class ListProvider : IDataProvider
    {
        readonly IList list;
        int position = -1;
        public ListProvider(IList list) { this.list = list ?? new ArrayList(); }

        event DataChangedEventHandler IDataProvider.DataChanged { add { } remove { } }
        PropertyDescriptorCollection IDataProvider.GetItemProperties()
        {
            ITypedList typed = list as ITypedList;
            if (typed != null) return typed.GetItemProperties(null);
            foreach (object o in list) if (o != null) return TypeDescriptor.GetProperties(o);
            return PropertyDescriptorCollection.Empty;
        }
        bool IDataProvider.MoveNext() { if (position < list.Count) position++; return position < list.Count; }
        int IDataProvider.Count { get { return list.Count; } }
        object IDataProvider.Current { get { return position >= 0 && position < list.Count ? list[position] : null; } }
        DataProviderFlags IDataProvider.Flags { get { return DataProviderFlags.None; } }
        int IDataProvider.Position { get { return position; } set { position = value; } }
    }

    // Reads a file of the form <x><COLUMNS><COLUMN NAME=".." TYPE="Date|Double|Integer|String"/>..</COLUMNS><ROW name="value" ../>..</x>.
    public class XmlDataProvider : IDataProvider
    {
        readonly ArrayList rows = new ArrayList();
        PropertyDescriptorCollection columns = PropertyDescriptorCollection.Empty;
        int position = -1;
        public string DateFormat { get; set; }

        public void Load(string path)
        {
            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            doc.Load(path);
            rows.Clear(); position = -1;
            List<PropertyDescriptor> cols = new List<PropertyDescriptor>();
            foreach (System.Xml.XmlElement c in doc.GetElementsByTagName("COLUMN"))
            {
                string t = c.GetAttribute("TYPE").ToLowerInvariant();
                Type type = t == "date" || t == "datetime" ? typeof(DateTime) : t == "double" ? typeof(double) : t == "integer" || t == "int" ? typeof(int) : typeof(string);
                cols.Add(new PropertyDescriptorImpl(c.GetAttribute("NAME"), type));
            }
            columns = new PropertyDescriptorCollection(cols.ToArray());
            System.Globalization.CultureInfo ci = System.Globalization.CultureInfo.CurrentCulture;
            foreach (System.Xml.XmlElement r in doc.GetElementsByTagName("ROW"))
            {
                Hashtable row = new Hashtable();
                foreach (PropertyDescriptor col in cols)
                {
                    string s = r.GetAttribute(col.Name);
                    if (s.Length == 0) { row[col.Name] = null; continue; }
                    if (col.PropertyType == typeof(DateTime))
                        row[col.Name] = string.IsNullOrEmpty(DateFormat) ? DateTime.Parse(s, ci) : DateTime.ParseExact(s, DateFormat, ci);
                    else if (col.PropertyType == typeof(string)) row[col.Name] = s;
                    else row[col.Name] = Convert.ChangeType(double.Parse(s, ci), col.PropertyType, ci);
                }
                rows.Add(row);
            }
        }

        event DataChangedEventHandler IDataProvider.DataChanged { add { } remove { } }
        PropertyDescriptorCollection IDataProvider.GetItemProperties() { return columns; }
        bool IDataProvider.MoveNext() { if (position < rows.Count) position++; return position < rows.Count; }
        int IDataProvider.Count { get { return rows.Count; } }
        object IDataProvider.Current { get { return position >= 0 && position < rows.Count ? rows[position] : null; } }
        DataProviderFlags IDataProvider.Flags { get { return DataProviderFlags.None; } }
        int IDataProvider.Position { get { return position; } set { position = value; } }
    }
}
