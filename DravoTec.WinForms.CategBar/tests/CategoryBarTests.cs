using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;
using Xunit;

namespace DravoTec.WinForms.CategBar.Tests
{
    public class CategoryBarTests
    {
        // A chart whose mouse events the test sends; the chart hands them to the bar under the mouse.
        class TestChart : Chart
        {
            public void Click(int x, int y)
            {
                OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0));
                OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0));
            }
            public void Move(int x, int y) { OnMouseMove(new MouseEventArgs(MouseButtons.None, 0, x, y, 0)); }
            public Bitmap Draw()
            {
                Bitmap bmp = new Bitmap(Width, Height);
                DrawToBitmap(bmp, new Rectangle(0, 0, Width, Height));
                return bmp;
            }
        }

        static CategoryList List(params string[] texts)
        {
            CategoryList list = new CategoryList();
            list.Mode = CategoryListMode.ListView;
            list.ShowSelected = true;
            foreach (string t in texts) list.Items.Add().Text = t;
            return list;
        }

        static CategoryBar Docked(TestChart chart, CategoryBarStyle style, int group)
        {
            CategoryBar bar = new CategoryBar();
            bar.Style = style;
            bar.Dock = DockArea.Left;
            Category a = bar.Categories.Add(); a.Text = "Studies"; a.Group = group; a.Client = List("RSI", "MACD");
            Category b = bar.Categories.Add(); b.Text = "Drawings"; b.Group = group; b.Client = List("Line");
            ((IContainerX)chart).AddBar(bar, true);
            return bar;
        }

        static bool HasInk(Bitmap bmp, Rectangle r)
        {
            for (int x = r.Left; x < r.Right; x++)
                for (int y = r.Top; y < r.Bottom; y++)
                    if (bmp.GetPixel(x, y).GetBrightness() < 0.3f) return true;
            return false;
        }

        [Theory]
        [InlineData(CategoryBarStyle.Standard)]
        [InlineData(CategoryBarStyle.WinXP)]
        [InlineData(CategoryBarStyle.Round)]
        public void DockedBarPaintsCategoriesAndTheOpenListInEachStyle(CategoryBarStyle style)
        {
            TestChart chart = new TestChart { Size = new Size(400, 300) };
            CategoryBar bar = Docked(chart, style, 0);
            Bitmap bmp = chart.Draw();

            Assert.True(bar.PaintRectangle.Width > 40);
            Assert.True(bar.Categories[0].Active);
            Assert.False(bar.Categories[1].Active);
            Rectangle open = ((ICategory)bar.Categories[0].Client).Bounds;
            Assert.True(bar.PaintRectangle.Contains(open) && open.Height > 0);
            Assert.True(HasInk(bmp, new Rectangle(open.X, open.Y, open.Width, 16)));

            // An item whose picture was never set draws no image from the list's strip.
            ((CategoryList)bar.Categories[0].Client).ImageSmall = new Bitmap(16, 16, System.Drawing.Imaging.PixelFormat.Format24bppRgb);
            Assert.False(HasInk(chart.Draw(), new Rectangle(open.X + 2, open.Y, 14, 16)));

            // The open category keeps its place and icon when its client is detached.
            bar.ImageBig = new Bitmap(64, 32);
            bar.Categories[0].Picture = 1;
            bar.Categories[0].Client = null;
            bar.Style = style;
            chart.Draw();
            Assert.True(bar.Categories[0].Active);
        }

        [Fact]
        public void ClickingAHeaderOpensAndClosesItsCategory()
        {
            TestChart chart = new TestChart { Size = new Size(400, 300) };
            CategoryBar bar = Docked(chart, CategoryBarStyle.WinXP, -1);
            List<CategoryEventArgs> events = new List<CategoryEventArgs>();
            bar.Click += (s, e) => events.Add(e);
            chart.Draw();
            Point header = new Point(bar.PaintRectangle.X + 30, bar.PaintRectangle.Y + 20);

            chart.Move(header.X, header.Y);
            Assert.Same(Cursors.Hand, chart.Cursor);
            chart.Click(header.X, header.Y);
            Assert.True(bar.Categories[0].Active);
            Assert.Equal(0, bar.SelectedIndex);
            Assert.Equal(CategoryEvent.CategoryChanged, events[0].CategoryEvent);
            Assert.Same(bar.Categories[0], events[0].Category);

            chart.Click(header.X, header.Y);
            Assert.False(bar.Categories[0].Active);

            // The next category moves up into the place of a hidden one and takes its clicks.
            bar.Categories[0].Visible = false;
            chart.Draw();
            chart.Click(header.X, header.Y);
            Assert.False(bar.Categories[0].Active);
            Assert.True(bar.Categories[1].Active);
        }

        [Fact]
        public void SelectingAnotherCategoryOfTheGroupClosesTheOpenOne()
        {
            TestChart chart = new TestChart { Size = new Size(400, 300) };
            CategoryBar bar = Docked(chart, CategoryBarStyle.WinXP, 0);
            chart.Draw();

            bar.SelectedIndex = 1;

            Assert.True(bar.Categories[1].Active);
            Assert.False(bar.Categories[0].Active);
            Assert.Same(bar.Categories[1], bar.SelectedCategory);

            bar.SelectedIndex = -1;
            Assert.Equal(-1, bar.SelectedIndex);
            Assert.Null(bar.SelectedCategory);
        }

        [Fact]
        public void ClickingItemsSelectsThemAndTogglesTheirCheck()
        {
            TestChart chart = new TestChart { Size = new Size(400, 300) };
            CategoryBar bar = Docked(chart, CategoryBarStyle.WinXP, 0);
            CategoryList list = (CategoryList)bar.Categories[0].Client;
            list.Items[1].CheckBox = true;
            List<CategoryEventArgs> events = new List<CategoryEventArgs>();
            bar.Click += (s, e) => events.Add(e);
            chart.Draw();
            Rectangle r = ((ICategory)list).Bounds;
            int row = System.Math.Max(16, (int)list.Font.GetHeight() + 2);

            chart.Click(r.X + 25, r.Y + row / 2);
            Assert.Equal(0, list.SelectedIndex);
            Assert.Equal(CategoryEvent.SelectionChanged, events[0].CategoryEvent);
            Assert.Same(list.Items[0], events[0].CategoryObject);

            chart.Click(r.X + 27, r.Y + row + row / 2);
            Assert.True(list.Items[1].Checked);
            Assert.Equal(CategoryEvent.Check, events[1].CategoryEvent);

            // A hidden category keeps its old top, below the categories that move up past it.
            Category third = bar.Categories.Add(); third.Group = 0; third.Client = List("Fibonacci");
            chart.Draw();
            bar.Categories[1].Visible = false;
            bar.SelectedIndex = 2;
            chart.Draw();
            r = ((ICategory)third.Client).Bounds;
            chart.Click(r.X + 25, r.Y + row / 2);
            Assert.Equal(0, ((CategoryList)third.Client).SelectedIndex);
        }

        [Fact]
        public void CategoryListFindsItemsAndDropsTheSelectionOfARemovedOne()
        {
            CategoryList list = List("RSI", "MACD", "Line");
            list.SelectedIndex = 1;

            Assert.Equal(2, list.Items.FindText("Line"));
            Assert.Equal(-1, list.Items.FindText("line"));
            list.Items.RemoveAt(1);
            Assert.Equal(-1, list.SelectedIndex);
            Assert.Equal(2, list.Items.Count);
            list.SelectedIndex = 1;
            list.Items.Clear();
            Assert.Equal(0, list.Items.Count);

            // The selection follows its item past a removal before it, and goes with a dropped tail.
            list = List("RSI", "MACD", "Line");
            list.SelectedIndex = 2;
            list.Items.RemoveAt(0);
            Assert.Equal(1, list.SelectedIndex);
            list.Items.Count = 1;
            Assert.Equal(-1, list.SelectedIndex);

            CategoryItems loose = new CategoryItems();
            loose.Add();
            loose.RemoveAt(0);
            loose.Add();
            loose.Clear();
            Assert.Equal(0, loose.Count);
        }
    }
}
