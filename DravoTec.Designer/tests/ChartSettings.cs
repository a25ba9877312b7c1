using System.Collections.Generic;
using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.Designer.Tests
{
	public enum Gallery { Lines, Bar, Pie }

	/// <summary>A chart's settings as a chart object persists them: values, a sub-object and a list.</summary>
	public sealed class ChartSettings : IPersistable
	{
		public string Title;
		public bool ToolBar;
		public int Points = 10;
		public Gallery Gallery;
		public Color BackColor;
		public Font Font;
		public Axis AxisY = new Axis();
		public List<int> HiddenSeries = new List<int>();

		void IPersistable.Serialize(bool saving, IPersistBase p)
		{
			p.Serialize("Title", ref Title);
			p.Serialize("ToolBar", ref ToolBar, false);
			p.Serialize("Points", ref Points, 10);
			Gallery = (Gallery)p.Serialize("Gallery", Gallery, Gallery.Lines);
			p.Serialize("BackColor", ref BackColor);
			p.Serialize("Font", ref Font);
			AxisY = (Axis)p.Serialize("AxisY", AxisY, null, ObjFlags.None);
			HiddenSeries = (List<int>)p.Serialize("HiddenSeries", HiddenSeries, null, ObjFlags.Collection);
		}
	}

	public sealed class Axis : IPersistable
	{
		public double Max;
		public Color TextColor;

		void IPersistable.Serialize(bool saving, IPersistBase p)
		{
			p.Serialize("Max", ref Max, 0.0);
			p.Serialize("TextColor", ref TextColor);
		}
	}
}
