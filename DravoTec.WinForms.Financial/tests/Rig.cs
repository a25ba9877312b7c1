using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using Xunit;

namespace DravoTec.WinForms.Financial.Tests
{
    internal static class Rig
    {
        // The empty value of the chart data.
        public const double H = 1e108;

        // A data array whose rows are the given series.
        public static DataArray Rows(params double[][] rows)
        {
            DataArray a = new DataArray();
            Fill(a, rows);
            return a;
        }

        static void Fill(IDataArray a, double[][] rows)
        {
            for (int s = 0; s < rows.Length; s++)
                for (int p = 0; p < rows[s].Length; p++)
                    a[s, p] = rows[s][p];
        }

        public static void Equal(IDataArray a, int row, params double[] expected)
        {
            for (int i = 0; i < expected.Length; i++)
            {
                if (expected[i] == H)
                    Assert.True(a[row, i] == H, "point " + i + " should be empty but is " + a[row, i]);
                else
                    Assert.Equal(expected[i], a[row, i], 4);
            }
        }

        // A financial extension over a chart holding the given series, in the state its Init
        // leaves it once the chart accepted it (the tests start behind the licence check).
        public static Financial Attached(params double[][] rows)
        {
            Chart chart = new Chart();
            Fill(chart.Data.Y, rows);
            Financial fin = new Financial();
            fin.Container = chart;
            fin.AttachedChart = chart;
            fin.Renderer = new CompactedFinancialData(chart, fin.DataBindingOptions, fin.CompressionOptions, fin.IntraDayOptions, CultureInfo.InvariantCulture);
            return fin;
        }
    }

    // A persister keeping each named value in memory: saving stores it, loading hands back what
    // was stored under the name. Objects pass through as they are.
    internal sealed class Store : IPersistBase
    {
        readonly Dictionary<string, object> values = new Dictionary<string, object>();
        public bool Saving = true;
        T Io<T>(string name, T value) { object v; if (Saving) values[name] = value; else if (values.TryGetValue(name, out v) && v is T) value = (T)v; return value; }
        public bool Start(object target, string name, PersFlags flags) { return true; }
        public bool Serialize(string name, ref bool value, bool defaultValue) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref int value, int defaultValue) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref short value, short defaultValue) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref double value, double defaultValue) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref float value, float defaultValue) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref string value) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref Color value) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref Point value) { value = Io(name, value); return true; }
        public bool Serialize(string name, ref Image value) { return false; }
        public bool Serialize(string name, ref Font value) { return false; }
        public Enum Serialize(string name, Enum value, Enum defaultValue) { return Io(name, value); }
        public object Serialize(string name, object value, string typeName, ObjFlags flags) { return value; }
        public PersFlags Flags { get; set; }
        public int FileContents { get; set; }
        public int FileVersion { get; set; }
        public CultureInfo Culture { get; set; }
        public EventHandler CreateObjectDelegate { get; set; }
        public void Dispose() { }
    }
}
