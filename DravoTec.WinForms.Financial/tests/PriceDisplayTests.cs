using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Reflection;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using Xunit;
using static DravoTec.WinForms.Financial.Tests.Rig;

namespace DravoTec.WinForms.Financial.Tests
{
    // The price displays build their series from the bound close prices: each produced line or
    // box is recorded as a (start, end) pair.
    public class PriceDisplayTests
    {
        static List<double[]> Run(UpDownBox display, params double[] closes)
        {
            display.OwnerChart = Attached(closes);
            List<double[]> lines = new List<double[]>();
            int count = display.RunChartAlgorith((ini, value, useX, x, index, point) => lines.Add(new[] { ini, value }));
            Assert.Equal(lines.Count, count);
            return lines;
        }

        static void Lines(List<double[]> lines, params double[] pairs)
        {
            Assert.Equal(pairs.Length / 2, lines.Count);
            for (int i = 0; i < lines.Count; i++)
            {
                Assert.Equal(pairs[2 * i], lines[i][0], 6);
                Assert.Equal(pairs[2 * i + 1], lines[i][1], 6);
            }
        }

        [Fact]
        public void RenkoBoxes()
        {
            Renko renko = new Renko { IsPercentualBox = false, BoxSize = 1 };
            // Two boxes up; 11 does not pass the bottom of the last box; 8 turns three boxes down.
            Lines(Run(renko, 10, 12.5, 11, 8), 10, 11, 11, 12, 11, 10, 10, 9, 9, 8);
        }

        [Fact]
        public void ThreeLineBreakLines()
        {
            // 11 neither passes the last top nor the bottom of the third line back; 9 does.
            Lines(Run(new ThreeLineBreak(), 10, 11, 12, 13, 11, 9), 10, 11, 11, 12, 12, 13, 12, 9);
        }

        [Fact]
        public void KagiLines()
        {
            Kagi kagi = new Kagi { IsPercentualReversal = false, ReversalAmount = 5 };
            // 110 extends the rising line; 104 reverses it; 103 is less than 5 above 99.
            Lines(Run(kagi, 100, 106, 110, 104, 99, 103), 100, 110, 110, 99);
        }

        [Fact]
        public void PointAndFigureColumns()
        {
            PointAndFigure pf = new PointAndFigure { BoxSize = 1 };
            // A one-box reversal from 13 opens the falling column.
            Lines(Run(pf, 10, 12.5, 13, 11.2, 9), 10, 13, 13, 9);
        }

        class Probe : Analytical
        {
            public void Configure() { ConfigurePriceSeriesGallery(); }
        }

        [Fact]
        public void AnalyticalPriceSeries()
        {
            // Low, open, close, high and volume bound: candlesticks by default.
            Probe an = new Probe();
            an.OwnerChart = Attached(new double[] { 8, 9 }, new double[] { 9, 10 }, new double[] { 10, 11 }, new double[] { 11, 12 }, new double[] { 100, 200 });
            Assert.Equal(PriceDisplay.CandleStick, an.PriceDisplay);
            an.Configure();
            Assert.Equal(Gallery.Candlestick, an.OpenPriceSeries.Gallery);
            Assert.Equal(Gallery.Candlestick, an.LowPriceSeries.Gallery);
            Assert.True(an.HighPriceSeries.Visible);

            an.PriceDisplay = PriceDisplay.OpenHighLowClose;
            an.Configure();
            Assert.Equal(Gallery.OpenHighLowClose, an.ClosePriceSeries.Gallery);

            an.PriceDisplay = PriceDisplay.Close;
            an.Configure();
            Assert.Equal(Gallery.Lines, an.ClosePriceSeries.Gallery);
            Assert.True(an.ClosePriceSeries.Visible);
            Assert.False(an.OpenPriceSeries.Visible);

            // Low, close and high only: high-low-close bars.
            Probe hlc = new Probe();
            hlc.OwnerChart = Attached(new double[] { 8, 9 }, new double[] { 10, 11 }, new double[] { 11, 12 });
            Assert.Equal(PriceDisplay.HighLowClose, hlc.PriceDisplay);
            hlc.Configure();
            Assert.Equal(Gallery.HighLow, hlc.HighPriceSeries.Gallery);
        }

        [Fact]
        public void AnalyticalSavesLegendTextAndPriceDisplay()
        {
            Analytical saved = new Analytical();
            saved.PricesLegendText = "Quotes";
            saved.PriceDisplay = PriceDisplay.Close;
            MemoryStream stream = new MemoryStream();
            Save(saved, stream);

            Analytical loaded = new Analytical();
            IPersistBase reader = (IPersistBase)Activator.CreateInstance(Designer.GetType("DravoTec.Designer.XmlPersister"), new MemoryStream(stream.ToArray()), loaded, null);
            Assert.True(reader.Start(loaded, "ANALYTICAL", PersFlags.None));
            reader.FileVersion = 2;
            ((IPersistable)loaded).Serialize(false, reader);
            reader.Dispose();
            Assert.Equal("Quotes", loaded.PricesLegendText);
            Assert.Equal(PriceDisplay.Close, loaded.PriceDisplay);
        }

        [Fact]
        public void GalleriesSaveNoneWhenTheChartShowsPlainLines()
        {
            Galleries galleries = new Galleries();
            galleries.Current = Galleries.Gallery.Analytical;
            // The chart the galleries were last attached to now shows plain lines.
            galleries.lastChart = new Chart();
            Save(galleries, new MemoryStream());
            Assert.Equal(Galleries.Gallery.None, galleries.Current);
        }

        // The Designer part's XML persister writes the settings, as the Annotation tests use it.
        static readonly Assembly Designer = Assembly.Load("DravoTec.Designer");

        static void Save(IPersistable settings, MemoryStream stream)
        {
            IPersistBase writer = (IPersistBase)Activator.CreateInstance(Designer.GetType("DravoTec.Designer.XmlStreamPersister"), stream, null);
            writer.Start(settings, "ANALYTICAL", PersFlags.None);
            writer.FileVersion = 2;
            settings.Serialize(true, writer);
            writer.Dispose();
        }

        [Fact]
        public void PriceTitleKeepsFixedWidthMarks()
        {
            int drawnWidth = -1;
            using (Bitmap bitmap = new Bitmap(300, 20))
            using (Graphics g = Graphics.FromImage(bitmap))
            using (Font font = new Font(FontFamily.GenericSansSerif, 8))
            {
                AdornmentCollection strip = new AdornmentCollection(font, Color.White, Color.Black, new Chart());
                strip.Height = 20;
                // A legend mark of fixed width.
                strip.Add(new TextAdornment(8, (gr, bounds, back, text, f, s, a) => drawnWidth = bounds.Width));
                // The pane was resized after the strip was built.
                strip.Width = 300;
                strip.Draw(g, 0, 0);
            }
            Assert.Equal(8, drawnWidth);
        }
    }
}
