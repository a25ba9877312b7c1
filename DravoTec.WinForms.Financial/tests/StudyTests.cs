using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using Xunit;
using static DravoTec.WinForms.Financial.Tests.Rig;

namespace DravoTec.WinForms.Financial.Tests
{
    // Each study's arithmetic on short series worked out by hand. Row arguments follow the order
    // the study classes pass them in.
    public class StudyTests
    {
        [Fact]
        public void MovingAverages()
        {
            DataArray src = Rows(new double[] { 2, 4, 6, 8, 10 });
            DataArray r = new DataArray();

            SimpleMovingAverage.CalculateSimple(src, 0, r, 0, 5, false, 3);
            Equal(r, 0, H, H, 4, 6, 8);
            SimpleMovingAverage.CalculateSimple(src, 0, r, 1, 5, true, 3);
            Equal(r, 1, 2, 3, 4, 6, 8);
            // A missing value is skipped: the average spans the valid values around it.
            SimpleMovingAverage.CalculateSimple(Rows(new double[] { 2, H, 4, 6 }), 0, r, 2, 4, false, 2);
            Equal(r, 2, H, H, 3, 5);

            // Weight 2/(3+1): each value blends half the price and half the previous average.
            ExponentialMovingAverage.CalculateSimple(src, 0, r, 3, 5, false, 3);
            Equal(r, 3, H, H, 4.5, 6.25, 8.125);

            // Weights 1, 2, 3 on the oldest to the newest value of the window.
            new WeightedMovingAverage(3).CalculateWithPeriods(src, 0, r, 4, 5, true, 3);
            Equal(r, 4, 2, 3, 28 / 6.0, 40 / 6.0, 52 / 6.0);
            // More periods than given weights keep to the weights.
            WeightedMovingAverage custom = new WeightedMovingAverage(new[] { 1, 2 });
            custom.Periods = 3;
            custom.CalculateWithPeriods(src, 0, r, 6, 5, true, custom.Periods);
            Equal(r, 6, 2, 10 / 3.0, 16 / 3.0, 22 / 3.0, 28 / 3.0);

            // Period 4: a 2-point average of the prices, then a 3-point average of that.
            TriangularMovingAverage.CalculateSimple(Rows(new double[] { 1, 2, 3, 4, 5, 6 }), 0, r, 5, 6, false, 4);
            Equal(r, 5, H, H, H, 2.5, 3.5, 4.5);
        }

        [Fact]
        public void BandsAndDeviation()
        {
            DataArray src = Rows(new double[] { 1, 2, 3, 4, 5 });
            DataArray r = new DataArray();
            double sd = System.Math.Sqrt(2 / 3.0);

            StandardDeviation.CalculateStandardDeviation(src, 0, r, 0, 5, false, 3);
            Equal(r, 0, H, H, sd, sd, sd);

            BollingerBands.CalculateBands(src, 0, r, 1, 2, 5, false, 3, 2.0);
            Equal(r, 1, H, H, 2 + 2 * sd, 3 + 2 * sd, 4 + 2 * sd);
            Equal(r, 2, H, H, 2 - 2 * sd, 3 - 2 * sd, 4 - 2 * sd);

            // 10% around the 3-period exponential average 2.25, 3.125, 4.0625.
            Envelopes.CalculateEnvelopes(src, 0, r, 3, 4, 5, false, 3, 10);
            Equal(r, 3, H, H, 2.475, 3.4375, 4.46875);
            Equal(r, 4, H, H, 2.025, 2.8125, 3.65625);
        }

        [Fact]
        public void ChangeStudies()
        {
            DataArray p = Rows(new double[] { 10, 11, 12, 11, 15 });
            DataArray r = new DataArray();

            Momentum.CalculateMomentum(p, 0, r, 0, 5, false, 2);
            Equal(r, 0, H, H, 120, 100, 125);
            RateOfChange.CalculateRateOfChange(p, 0, r, 1, 5, false, 2);
            Equal(r, 1, H, H, 2, 0, 3);
            PercentualRateOfChange.CalculateRateOfChange(p, 0, r, 2, 5, false, 2);
            Equal(r, 2, H, H, 0.2, 0, 0.25);
            Performance.CalculatePerformance(p, 0, r, 3, 5, false);
            Equal(r, 3, H, 10, 20, 10, 50);
            // Price minus the 2-period average taken 2 points earlier.
            DetrendedPriceOscillator.CalculateDetrendedPriceOscillator(p, 0, r, 4, 5, false, 2);
            Equal(r, 4, H, H, H, 0.5, 3.5);

            // A leading gap is blanked over the earlier results in row 1.
            DataArray gap = Rows(new double[] { H, 10, 11, 12 }, new double[] { 1, 1, 1, 1 });
            Momentum.CalculateMomentum(gap, 0, gap, 1, 4, false, 1);
            Equal(gap, 1, H, H, 110, 1200 / 11.0);
        }

        [Fact]
        public void Oscillators()
        {
            DataArray r = new DataArray();

            // Gains and losses of the last 2 changes: 2/1, 3/1, 3/2.
            RelativeStrengthIndex.CalculateRsi(Rows(new double[] { 1, 3, 2, 5, 3 }), 0, r, 0, 5, false, 2);
            Equal(r, 0, H, H, 100 - 100 / 3.0, 75, 60);
            // Across a gap the window holds the change over it, +3, and then -2.
            RelativeStrengthIndex.CalculateRsi(Rows(new double[] { 1, 3, 2, H, 5, 3 }), 0, r, 7, 6, false, 2);
            Equal(r, 7, H, H, 100 - 100 / 3.0, H, 75, 60);

            // Short period 1 (the prices), long period 3, signal period 3.
            MACD.CalculateMacd(Rows(new double[] { 2, 4, 6, 8 }), 0, r, 1, 2, 3, 4, true, 3, 1, 3);
            Equal(r, 1, 0, 1, 1.5, 1.75);
            Equal(r, 2, 0, 0.5, 1, 1.375);
            Equal(r, 3, 0, 0.5, 0.5, 0.375);

            DataArray p = Rows(new double[] { 10, 11, 12, 11, 15 });
            // Three 3-period exponential averages end at 10, 10.125, 10.4375, 10.6875, 11.34375;
            // TRIX is their change, the signal its 2-period average.
            TRIX.CalculateTrix(p, 0, r, 4, 5, 5, true, 3, 2);
            Equal(r, 4, 0, 0.125, 0.3125, 0.25, 0.65625);
            Equal(r, 5, 0, 0.0625, 0.21875, 0.28125, 0.453125);

            // Range of the last 2 closes over the sum of their changes.
            VerticalHorizontalFilter.CalculateVhf(p, 0, r, 6, 5, false, 2);
            Equal(r, 6, H, H, 0.5, 0.5, 0.8);
        }

        [Fact]
        public void HighLowCloseStudies()
        {
            // Rows: high, low, close.
            DataArray hlc = Rows(new double[] { 10, 12, 14, 12 }, new double[] { 8, 9, 10, 10 }, new double[] { 9, 11, 12, 11 });
            DataArray r = new DataArray();

            MedianPrice.CalculateMedianPrice(hlc, 0, 1, r, 0, 4);
            Equal(r, 0, 9, 10.5, 12, 11);
            TypicalPrice.CalculateTypicalPrice(hlc, 0, 1, 2, r, 1, 4);
            Equal(r, 1, 9, 32 / 3.0, 12, 11);
            WeightedClose.CalculateWeightedClose(hlc, 0, 1, 2, r, 2, 4);
            Equal(r, 2, 9, 10.75, 12, 11);

            // True ranges 2, 3, 4, 2.
            AverageTrueRange.ComputeAverageTrueRange(hlc, 0, 1, 2, r, 3, 4, false, 2);
            Equal(r, 3, H, 2.5, 3.5, 3);
            WilliamsR.ComputeWilliamsR(hlc, 0, 1, 2, r, 4, 4, false, 2);
            Equal(r, 4, H, -25, -40, -75);

            // %K and %D over 2 points; the study passes the high row first.
            Stochastics.CalculateStochastics(hlc, 0, 1, 2, r, 5, 6, 4, false, 2, 2);
            Equal(r, 5, H, 75, 60, 25);
            Equal(r, 6, H, H, 67.5, 42.5);

            // Typical prices 1, 2, 3, 7 against their 3-period average.
            double[] tp = { 1, 2, 3, 7 };
            CommodityChannelIndex.ComputeCommodityChannelIndex(Rows(tp, tp, tp), 0, 1, 2, r, 7, 4, true, 3);
            Equal(r, 7, 0, 100 / 1.5, 100, 100);

            // Ranges 2, 4, 3: their 9-period average over its own 9-period average, summed over 2.
            DataArray hl = Rows(new double[] { 10, 12, 13 }, new double[] { 8, 8, 10 });
            MassIndex.ComputeMassIndex(hl, 0, 1, r, 8, 3, true, 2);
            Equal(r, 8, 1, 1 + 2.4 / 2.08, 2.4 / 2.08 + 2.52 / 2.168);

            // Ranges 2, 4, 3, 6 compared with the range of the point before.
            VolatilityChaikins.ComputeVolatilityChaikins(Rows(new double[] { 10, 12, 13, 16 }, new double[] { 8, 8, 10, 10 }), 0, 1, r, 9, 4, false, 1, 2);
            Equal(r, 9, H, 100, -25, 100);
        }

        [Fact]
        public void VolumeStudies()
        {
            // Rows: high, low, close, volume, and a second close for the accumulation studies.
            // The typical price equals the close.
            Chart chart = new Chart();
            IDataArray d = chart.Data.Y;
            double[][] rows = { new double[] { 11, 12, 11, 13 }, new double[] { 9, 10, 9, 11 }, new double[] { 10, 11, 10, 12 },
                new double[] { 100, 200, 150, 300 }, new double[] { 11, 11, 9, 12 } };
            for (int s = 0; s < rows.Length; s++)
                for (int i = 0; i < 4; i++)
                    d[s, i] = rows[s][i];
            DataArray src = (DataArray)d;
            DataArray r = new DataArray();

            OnBalanceVolume.CalculateOnBalanceVolume(src, 2, 3, r, 0, 4, false);
            Equal(r, 0, H, 200, 50, 350);
            PriceAndVolumeTrend.CalculatePriceAndVolumeTrend(src, 2, 3, r, 1, 4, false);
            Equal(r, 1, H, 20, 20 - 150 / 11.0, 80 - 150 / 11.0);
            // Money flows: +2200, -1500, +3600.
            MoneyFlowIndex.CalculateMoneyFlow(src, 0, 1, 2, 3, r, 2, 4, false, 2);
            Equal(r, 2, H, H, 100 - 100 / (1 + 2200 / 1500.0), 100 - 100 / 3.4);

            NegativeVolumeIndex.CalculateNegativeVolumeIndex(src, 2, 3, r, 3, 4, 4, false, 1000, 2);
            Equal(r, 3, 1000, 1000, 1000 - 1000 / 11.0, 1000 - 1000 / 11.0);
            PositiveVolumeIndex.CalculatePositiveVolumeIndex(src, 2, 3, r, 5, 6, 4, false, 1000, 2);
            Equal(r, 5, 1000, 1100, 1100, 1320);
            Equal(r, 6, H, 1050, 1100, 1210);

            // 2-period minus 3-period average of the volume.
            VolumeOscillator.ComputeOscillator(src, 3, r, 7, 4, false, 2, 3);
            Equal(r, 7, H, H, 25, 225 - 650 / 3.0);

            // Close location 1, 0, -1, 0 times the volume, summed; the study passes the high row first.
            AccumulationDistribution.CalculateAccumulationDistribution(src, 0, 1, 4, 3, r, 8, 4, false);
            Equal(r, 8, 100, 100, -50, -50);
            // After a leading gap the total starts at zero.
            DataArray gap = Rows(new double[] { H, 11, 12 }, new double[] { H, 9, 10 }, new double[] { H, 11, 11 }, new double[] { H, 100, 200 });
            AccumulationDistribution.CalculateAccumulationDistribution(gap, 0, 1, 2, 3, r, 12, 3, false);
            Equal(r, 12, H, 100, 100);
            ChaikinOscillator.CalculateChaikinOscillator(src, 0, 1, 4, 3, r, 9, 4, true, 1, 3);
            Equal(r, 9, 0, 0, -75, -37.5);

            // Midpoint move times range times 10000 over volume, scaled by 1000, and its 2-period average.
            EaseOfMovement.ComputeEaseOfMovement(src, 3, 0, 1, r, 10, 11, 4, true, 1, 2);
            Equal(r, 10, H, 100000, -400000 / 3.0, 400000 / 3.0);
            Equal(r, 11, H, 100000, -100000 / 6.0, 0);
        }

        [Fact]
        public void StudiesComputeThroughTheAnalyticalGallery()
        {
            // Default binding of five series: low, open, close, high, volume.
            Financial fin = Attached(new double[] { 8, 9, 10, 10 }, new double[] { 9, 9, 12, 12 }, new double[] { 9, 11, 12, 11 },
                new double[] { 10, 12, 14, 12 }, new double[] { 100, 200, 150, 300 });
            Analytical an = new Analytical();
            an.OwnerChart = fin;
            // The price series take the chart's first places; each study writes after them.
            for (int i = 0; i < 5; i++)
                an.AddSeries(new StudySeries());

            Study[] studies = { new SimpleMovingAverage(2), new WilliamsR(2), new OnBalanceVolume() };
            foreach (Study study in studies)
            {
                study.Attach(an);
                an.AddSeries(study.Series.GetSeries(0));
                Assert.True(study.UpdateValues());
            }

            // A study not yet on a chart takes the series it is given.
            Study detached = new SimpleMovingAverage(2);
            detached.DataSeriesEditor = DataSeriesEditor.OpenPrice;
            Assert.Equal(SourceData.OpenPrice, detached.DataSeries);

            IDataArray y = ((IData)fin.Renderer.ChartData).Y;
            Equal(y, 5, 9, 10, 11.5, 11.5);
            Equal(y, 6, -50, -25, -40, -75);
            Equal(y, 7, H, 200, 350, 50);
        }
    }
}
