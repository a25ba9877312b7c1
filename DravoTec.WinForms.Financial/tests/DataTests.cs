using System.Globalization;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;
using Xunit;
using static DravoTec.WinForms.Financial.Tests.Rig;

namespace DravoTec.WinForms.Financial.Tests
{
    public class DataTests
    {
        [Fact]
        public void BindingDefaultsFollowTheSeriesCount()
        {
            DataBindingSettings b = new Financial().DataBindingSettings;
            b.SeriesNumber = 5;
            Assert.Equal(new[] { 0, 1, 2, 3, 4 }, new[] { b.LowSeries, b.OpenSeries, b.CloseSeries, b.HighSeries, b.VolumeSeries });
            Assert.Equal(3, b.GetSeriesIndex(SourceData.HighPrice));

            b.ResetDefaultedBinding();
            b.SeriesNumber = 4;
            // Four series are low, close, high and volume unless told they carry an open series.
            Assert.Equal(new[] { 0, -1, 1, 2, 3 }, new[] { b.LowSeries, b.OpenSeries, b.CloseSeries, b.HighSeries, b.VolumeSeries });
            b.Default4SeriesHaveVolume = false;
            b.SeriesNumber = 4;
            Assert.Equal(new[] { 0, 1, 2, 3, -1 }, new[] { b.LowSeries, b.OpenSeries, b.CloseSeries, b.HighSeries, b.VolumeSeries });

            b.ResetDefaultedBinding();
            b.SeriesNumber = 3;
            Assert.False(b.HasOpenSeriesData);
            Assert.Equal(-1, b.GetSeriesIndex(SourceData.Volume));
            // Other codes are series indexes, valid below the series count.
            Assert.Equal(2, b.GetSeriesIndex((SourceData)2));
            Assert.Equal(-1, b.GetSeriesIndex((SourceData)3));
        }

        [Fact]
        public void UserBindingIsValidated()
        {
            Financial fin = new Financial();
            DataBindingSettings b = fin.DataBindingSettings;
            b.SeriesNumber = 5;
            // The program's binding: open, high, low, close, volume.
            b.OpenSeries = 0; b.HighSeries = 1; b.LowSeries = 2; b.CloseSeries = 3; b.VolumeSeries = 4;
            Assert.Equal(2, b.GetSeriesIndex(SourceData.LowPrice));

            ValidationInfo vi = new ValidationInfo(GoodSourceDataFlags.Volume, 5, true, 0);
            b.ValidateBinding(vi, 5);
            Assert.True(vi.IsStillValid);

            vi = new ValidationInfo(0, 6, true, 0);
            b.ValidateBinding(vi, 6);
            Assert.False(vi.IsStillValid);
            Assert.Equal("Error_ToManySeries_Descrip", vi.ErrorMessageProblem);

            b.CloseSeries = 1;
            vi = new ValidationInfo(0, 5, true, 0);
            b.ValidateBinding(vi, 5);
            Assert.Equal("Error_RepeatedBindingIndex_Descrip", vi.ErrorMessageProblem);

            b.CloseSeries = 3;
            b.VolumeSeries = -1;
            vi = new ValidationInfo(GoodSourceDataFlags.Volume, 4, true, 0);
            b.ValidateBinding(vi, 4);
            Assert.Equal("Error_NoVolumeSeries_Solution", vi.ErrorMessageSolution);
        }

        [Fact]
        public void CompressionCompactsEachPriceSeriesByInterval()
        {
            // Eight days of open, high, low, close and volume.
            Financial fin = Attached(
                new double[] { 10, 11, 12, 13, 14, 15, 16, 17 },
                new double[] { 12, 15, 14, 13, 18, 17, 16, 20 },
                new double[] { 9, 10, 8, 11, 12, 13, 14, 15 },
                new double[] { 11, 12, 13, 12, 15, 16, 15, 19 },
                new double[] { 100, 100, 100, 100, 100, 100, 100, 50 });
            DataBindingSettings b = fin.DataBindingSettings;
            b.OpenSeries = 0; b.HighSeries = 1; b.LowSeries = 2; b.CloseSeries = 3; b.VolumeSeries = 4;
            fin.Commands = new CommandTable();

            fin.Compression.Interval = Compression.Week;
            fin.Compression.Enabled = true;
            IFinancialSeries prices = fin.Renderer;
            Assert.Equal(2, prices.ValueCount);
            // First week: first open, highest high, lowest low, last close, summed volume.
            Equal(prices.Values, 0, 10, 17);
            Equal(prices.Values, 1, 18, 20);
            Equal(prices.Values, 2, 8, 15);
            Equal(prices.Values, 3, 15, 19);
            Equal(prices.Values, 4, 700, 50);

            fin.Compression.Enabled = false;
            Assert.Equal(8, prices.ValueCount);
        }

        [Fact]
        public void IntraDayKeepsPointsPastTheMarketClose()
        {
            // Settings not yet given to a chart only store their values.
            new IntraDaySettings().Enabled = false;

            // Half-hourly closes at 4:00, 4:30 and 5:00 PM, the last one after the 4:30 PM close.
            Financial fin = Attached(new double[] { 10, 11, 12 });
            for (int p = 0; p < 3; p++)
                fin.AttachedChart.Data.X[0, p] = 40000 + (32 + p) / 48.0;
            fin.IntraDayOptions.Enabled = true;
            IFinancialSeries prices = fin.Renderer;
            Assert.Equal(3, prices.ValueCount);
            Equal(prices.Values, 0, 10, 11, 12);
        }

        [Fact]
        public void SetUpBeforeAttaching()
        {
            Financial fin = new Financial();
            fin.Gallery.Analytical.Drawings.Add(new TrendLine());
            Assert.Single(fin.Gallery.Analytical.Drawings);

            // No culture of its own: the thread's culture is used.
            fin.Culture = null;
            Assert.Equal(CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol, fin.CurrencySymbol);
        }
    }
}
