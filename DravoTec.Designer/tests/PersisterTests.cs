using System.Drawing;
using System.Globalization;
using System.IO;
using System.Text;
using System.Threading;
using DravoTec.WinForms.Internal;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DravoTec.Designer.Tests
{
	public class PersisterTests
	{
		static ChartSettings Sample()
		{
			ChartSettings s = new ChartSettings();
			s.Title = "Sales";
			s.ToolBar = true;
			s.Points = 25;
			s.Gallery = Gallery.Bar;
			s.BackColor = Color.FromArgb(200, 10, 20, 30);
			s.Font = new Font(FontFamily.GenericSansSerif, 12f, FontStyle.Bold);
			s.AxisY.Max = 150.5;
			s.AxisY.TextColor = Color.Red;
			s.HiddenSeries.Add(2);
			s.HiddenSeries.Add(5);
			return s;
		}

		static void AssertSame(ChartSettings saved, ChartSettings loaded)
		{
			Assert.Equal(saved.Title, loaded.Title);
			Assert.True(loaded.ToolBar);
			Assert.Equal(25, loaded.Points);
			Assert.Equal(Gallery.Bar, loaded.Gallery);
			Assert.Equal(saved.BackColor.ToArgb(), loaded.BackColor.ToArgb());
			Assert.Equal(saved.Font.Name, loaded.Font.Name);
			Assert.Equal(12f, loaded.Font.Size);
			Assert.True(loaded.Font.Bold);
			Assert.Equal(150.5, loaded.AxisY.Max);
			Assert.Equal(Color.Red.ToArgb(), loaded.AxisY.TextColor.ToArgb());
			Assert.Equal(new[] { 2, 5 }, loaded.HiddenSeries);
		}

		[Theory]
		[InlineData(false)]
		[InlineData(true)]
		public void XmlSavesAChartsSettingsAndReadsThemBack(bool cultureOfItsOwn)
		{
			// Persisters given a culture write and read numbers in it, not in the thread's ("150,5").
			CultureInfo culture = cultureOfItsOwn ? CultureInfo.InvariantCulture : null;
			CultureInfo threadCulture = Thread.CurrentThread.CurrentCulture;
			if (cultureOfItsOwn)
				Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
			try
			{
				ChartSettings saved = Sample();
				MemoryStream stream = new MemoryStream();
				IPersistBase writer = new XmlStreamPersister(stream, culture);
				writer.Start(saved, "CHART", PersFlags.None);
				((IPersistable)saved).Serialize(true, writer);
				writer.Dispose();

				ChartSettings loaded = new ChartSettings();
				IPersistBase reader = new XmlPersister(new MemoryStream(stream.ToArray()), loaded, culture);
				Assert.True(reader.Start(loaded, "CHART", PersFlags.None));
				((IPersistable)loaded).Serialize(false, reader);
				reader.Dispose();

				AssertSame(saved, loaded);
			}
			finally
			{
				Thread.CurrentThread.CurrentCulture = threadCulture;
			}
		}

		[Fact]
		public void XmlThatIsNotXmlLeavesTheSettingsAsTheyAre()
		{
			ChartSettings loaded = Sample();
			IPersistBase reader = new XmlPersister(new MemoryStream(Encoding.UTF8.GetBytes("not xml")), loaded, null);
			reader.Start(loaded, "CHART", PersFlags.None);
			((IPersistable)loaded).Serialize(false, reader);

			AssertSame(Sample(), loaded);
		}

		[Fact]
		public void BinarySavesAChartsSettingsAndReadsThemBack()
		{
			ChartSettings saved = Sample();
			MemoryStream stream = new MemoryStream();
			IPersistBase writer = new BinarySerializer(stream);
			writer.Start(saved, "CHART", PersFlags.None);
			((IPersistable)saved).Serialize(true, writer);
			writer.Dispose();

			ChartSettings loaded = new ChartSettings();
			IPersistBase reader = new BinaryPersister(new MemoryStream(stream.ToArray()));
			Assert.True(reader.Start(loaded, "CHART", PersFlags.None));
			((IPersistable)loaded).Serialize(false, reader);

			AssertSame(saved, loaded);
		}

		[Fact]
		public void BinaryRefusesAStreamWithAnotherMark()
		{
			ChartSettings saved = Sample();
			MemoryStream stream = new MemoryStream();
			IPersistBase writer = new BinarySerializer(stream);
			writer.Start(saved, "CHART", PersFlags.None);
			writer.Dispose();

			IPersistBase reader = new BinaryPersister(new MemoryStream(stream.ToArray()));
			Assert.False(reader.Start(new ChartSettings(), "CHARX", PersFlags.None));
		}
	}
}
