using System.Globalization;
using DravoTec.WinForms;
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
}
