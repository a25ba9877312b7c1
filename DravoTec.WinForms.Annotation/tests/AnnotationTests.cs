using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;
using Xunit;

namespace DravoTec.WinForms.Annotation.Tests
{
    public class AnnotationTests
    {
        // A chart whose mouse events the test sends; the chart hands them to its extensions.
        class TestChart : Chart
        {
            public TestChart() { Size = new Size(400, 300); }
            public void Move(int x, int y) { OnMouseMove(new MouseEventArgs(MouseButtons.None, 0, x, y, 0)); }
            public void Down(int x, int y) { OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0)); }
            public void Up(int x, int y) { OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0)); }
            public void Drag(int x, int y, int x2, int y2) { Move(x, y); Down(x, y); Move(x2, y2); Up(x2, y2); }
            public Bitmap Draw()
            {
                Bitmap bmp = new Bitmap(Width, Height);
                DrawToBitmap(bmp, new Rectangle(0, 0, Width, Height));
                return bmp;
            }
        }

        static Annotations Attached(TestChart chart)
        {
            Annotations annotations = new Annotations();
            chart.Extensions.Add(annotations);
            annotations.EnableUI = true;
            return annotations;
        }

        static AnnotationObject Rect(Annotations a, int x, int y, int w, int h)
        {
            AnnotationRectangle r = new AnnotationRectangle();
            r.Color = Color.Orange;
            r.ObjectBounds = new Rectangle(x, y, w, h);
            a.List.Add(r);
            return r;
        }

        // Runs a toolbar command as a click on its button does.
        static void Run(Annotations a, AnnCommandID id, int sub = 0)
        {
            typeof(CommandCollection).GetMethod("Fire", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(a.Commands, new object[] { (int)id, sub, CommandEventNotify.Command });
        }

        static void ShiftClick(Annotations a, TestChart chart, int x, int y)
        {
            chart.Move(x, y);
            a.HandleLeftPress(x, y, Keys.Shift);
            a.FinishObjectCreation(x, y, Keys.Shift);
        }

        [Fact]
        public void AttachingJoinsTheChartAndDetachingLeavesIt()
        {
            TestChart chart = new TestChart();
            Annotations a = new Annotations();
            chart.Extensions.Add(a);
            Assert.Same(chart, a.Chart);
            Assert.False(a.ToolBar.Visible);

            a.ToolBar.Visible = true;
            Assert.True(a.EnableUI);

            chart.Extensions.Remove(a);
            Assert.Null(a.Chart);
        }

        public static System.Collections.Generic.IEnumerable<object[]> Objects()
        {
            Bitmap picture = new Bitmap(30, 20);
            using (Graphics g = Graphics.FromImage(picture)) g.Clear(Color.Blue);
            yield return new object[] { new AnnotationText("Note") };
            yield return new object[] { new AnnotationBalloon() };
            yield return new object[] { new AnnotationArrow() };
            yield return new object[] { new AnnotationArc() };
            yield return new object[] { new AnnotationCircle() };
            yield return new object[] { new AnnotationRectangle() };
            yield return new object[] { new AnnotationPicture(picture) };
            yield return new object[] { new AnnotationPolygon(new[] { new Point(100, 60), new Point(160, 70), new Point(120, 110) }) };
        }

        [Theory]
        [MemberData(nameof(Objects))]
        public void EachObjectIsPaintedOverTheChart(AnnotationObject obj)
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            Bitmap before = chart.Draw();
            if (!(obj is AnnotationPolygon))
                obj.ObjectBounds = new Rectangle(100, 60, 60, 50);
            obj.Color = Color.Orange;
            a.List.Add(obj);

            Bitmap after = chart.Draw();
            Rectangle r = obj.ObjectBounds;
            int changed = 0;
            for (int x = r.Left; x < r.Right; x++)
                for (int y = r.Top; y < r.Bottom; y++)
                    if (before.GetPixel(x, y) != after.GetPixel(x, y)) changed++;
            Assert.True(changed > 20, obj.GetType().Name + " changed " + changed + " pixels");
        }

        [Fact]
        public void DrawingWithATypeChosenCreatesThatObject()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationObject created = null;
            a.ObjectCreated += (s, e) => created = e.Object;
            a.NewObjectType = typeof(AnnotationCircle);
            using Form form = new Form { Controls = { chart } };
            form.Show();
            Application.DoEvents();

            chart.Drag(50, 40, 130, 100);

            Assert.IsType<AnnotationCircle>(created);
            Assert.Same(created, a.List[0]);
            Assert.Equal(new Rectangle(50, 40, 80, 60), created.ObjectBounds);
            Assert.Null(a.NewObjectType);
        }

        [Fact]
        public void ClickingSelectsAnObjectAndDraggingMovesOrResizesIt()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationObject r = Rect(a, 100, 60, 60, 40);
            int changes = 0;
            a.SelectionChanged += (s, e) => changes++;
            chart.Draw();

            chart.Drag(120, 80, 120, 80);
            Assert.Same(r, a.SelectionList[0]);
            Assert.Equal(1, changes);

            chart.Drag(120, 80, 150, 90);
            Assert.Equal(new Rectangle(130, 70, 60, 40), r.ObjectBounds);

            chart.Drag(190, 110, 200, 130);
            Assert.Equal(new Rectangle(130, 70, 70, 60), r.ObjectBounds);

            chart.Drag(20, 20, 20, 20);
            Assert.Equal(0, a.SelectionList.Count);

            AnnotationText text = new AnnotationText("Note");
            a.List.Add(text);
            text.ObjectBounds = new Rectangle(250, 200, 80, 30);
            chart.Drag(249, 215, 259, 225);
            Assert.Equal(new Rectangle(260, 210, 80, 30), text.ObjectBounds);
        }

        [Fact]
        public void ALockedObjectIsSelectedButNotMoved()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationObject r = Rect(a, 100, 60, 60, 40);
            chart.Drag(120, 80, 120, 80);
            a.Commands[(int)AnnCommandID.Lock].Checked = true;
            Run(a, AnnCommandID.Lock);

            chart.Drag(120, 80, 150, 90);

            Assert.False(r.AllowMove);
            Assert.Equal(new Rectangle(100, 60, 60, 40), r.ObjectBounds);
            Assert.Same(r, a.SelectionList[0]);
        }

        [Fact]
        public void GroupAndUngroupCommandsJoinAndSplitTheSelection()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationObject r1 = Rect(a, 50, 50, 40, 30), r2 = Rect(a, 150, 100, 40, 30);
            ShiftClick(a, chart, 60, 60);
            ShiftClick(a, chart, 160, 110);
            Assert.Equal(2, a.SelectionList.Count);

            Run(a, AnnCommandID.Group);
            AnnotationGroup group = Assert.IsType<AnnotationGroup>(Assert.Single(a.List));
            Assert.Equal(new Rectangle(50, 50, 140, 80), group.ObjectBounds);
            Assert.Equal(new[] { r1, r2 }, group.Items.Cast<AnnotationObject>());

            chart.Drag(60, 60, 70, 65);
            Assert.Equal(new Rectangle(60, 55, 40, 30), r1.ObjectBounds);
            Assert.Equal(new Rectangle(160, 105, 40, 30), r2.ObjectBounds);

            group.Width = 280;
            Assert.Equal(new Rectangle(260, 105, 80, 30), r2.ObjectBounds);

            Run(a, AnnCommandID.Ungroup);
            Assert.Equal(new[] { r1, r2 }, a.List.Cast<AnnotationObject>());
        }

        [Fact]
        public void ToolbarCommandsActOnTheSelection()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationObject r1 = Rect(a, 50, 50, 40, 30), r2 = Rect(a, 150, 100, 40, 30);
            chart.Drag(60, 60, 60, 60);

            Run(a, AnnCommandID.BringToFront);
            Assert.Same(r1, a.List[1]);
            Run(a, AnnCommandID.FillColor, 2);
            Assert.Equal(((IContainerX)chart).GetPaletteColors()[2], r1.Color);
            Run(a, AnnCommandID.BorderWidth, 2);
            Assert.Equal(3, r1.Border.Width);
            Run(a, AnnCommandID.RotateRight);
            Assert.Equal(new Rectangle(55, 45, 30, 40), new Rectangle(r1.Left, r1.Top, r1.Width, r1.Height));
            Run(a, AnnCommandID.Delete);
            Assert.Equal(new[] { r2 }, a.List.Cast<AnnotationObject>());

            // A polygon's vertices are mirrored in place, also inside a group.
            AnnotationPolygon p = new AnnotationPolygon(new[] { new Point(250, 150), new Point(311, 160), new Point(270, 201) });
            p.Color = Color.Orange;
            a.List.Add(p);
            chart.Drag(270, 170, 270, 170);
            Run(a, AnnCommandID.FlipHorizontal);
            Assert.Equal(new[] { new Point(250, 201), new Point(311, 191), new Point(270, 150) }, p.Vertices.Cast<Point>());
            ShiftClick(a, chart, 160, 110);
            Run(a, AnnCommandID.Group);
            Run(a, AnnCommandID.FlipVertical);
            Assert.Equal(new[] { new Point(211, 201), new Point(150, 191), new Point(191, 150) }, p.Vertices.Cast<Point>());
            Assert.Equal(new Rectangle(271, 100, 40, 30), r2.ObjectBounds);
        }

        [Fact]
        public void AnObjectOutsideAChartCanBeRefreshedOrGivenItsPictureAgain()
        {
            AnnotationRectangle r = new AnnotationRectangle();
            r.Attach(1.0, 2.0);
            r.Refresh();

            Bitmap bmp = new Bitmap(30, 20);
            AnnotationPicture picture = new AnnotationPicture(bmp);
            picture.Picture = picture.Picture;
            Assert.Equal(30, picture.Picture.Width);
        }

        [Fact]
        public void PrintingAtALowerResolutionLeavesTheTextAsItWas()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationText text = new AnnotationText("Note");
            a.List.Add(text);
            text.ObjectBounds = new Rectangle(100, 60, 120, 40);
            Bitmap before = chart.Draw();

            using (GraphicsEx gx = new GraphicsEx(Graphics.FromImage(new Bitmap(200, 150))))
                ((IPaintX)a).PaintAfter(gx, new Rectangle(0, 0, 200, 150), true, 48, 48);

            Bitmap after = chart.Draw();
            for (int x = 100; x < 220; x++)
                for (int y = 60; y < 100; y++)
                    Assert.Equal(before.GetPixel(x, y), after.GetPixel(x, y));
        }

        [Fact]
        public void AnInternalCommandHandlerCanStopTheBuiltInAction()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            Rect(a, 50, 50, 40, 30);
            chart.Drag(60, 60, 60, 60);
            a.InternalCommand += (s, e) => e.Handled = e.Command == (int)AnnCommandID.Delete;

            Run(a, AnnCommandID.Delete);

            Assert.Equal(1, a.List.Count);
        }

        [Fact]
        public void AnnotationsAreSavedAndLoadedThroughAPersister()
        {
            TestChart chart = new TestChart();
            Annotations a = Attached(chart);
            AnnotationText text = new AnnotationText("Note");
            a.List.Add(text);
            text.ObjectBounds = new Rectangle(20, 30, 80, 25);
            Rect(a, 100, 60, 60, 40).Color = Color.Red;
            Rect(a, 200, 60, 30, 30);
            ShiftClick(a, chart, 120, 80);
            ShiftClick(a, chart, 210, 70);
            Run(a, AnnCommandID.Group);

            MemoryStream stream = new MemoryStream();
            Assembly designer = Assembly.Load("DravoTec.Designer");
            IPersistBase writer = (IPersistBase)Activator.CreateInstance(designer.GetType("DravoTec.Designer.XmlStreamPersister"), stream, null);
            writer.Start(a, "ANNOTATIONS", PersFlags.None);
            writer.FileContents = 512;
            ((IPersistable)a).Serialize(true, writer);
            writer.Dispose();

            Annotations b = new Annotations();
            IPersistBase reader = (IPersistBase)Activator.CreateInstance(designer.GetType("DravoTec.Designer.XmlPersister"), new MemoryStream(stream.ToArray()), b, null);
            Assert.True(reader.Start(b, "ANNOTATIONS", PersFlags.None));
            reader.FileContents = 512;
            ((IPersistable)b).Serialize(false, reader);
            reader.Dispose();
            new TestChart().Extensions.Add(b);

            Assert.Equal(2, b.List.Count);
            AnnotationText loaded = Assert.IsType<AnnotationText>(b.List[0]);
            Assert.Equal("Note", loaded.Text);
            Assert.Equal(new Rectangle(20, 30, 80, 25), loaded.ObjectBounds);
            AnnotationGroup group = Assert.IsType<AnnotationGroup>(b.List[1]);
            AnnotationObject[] items = group.Items.Cast<AnnotationObject>().ToArray();
            Assert.Equal(2, items.Length);
            Assert.Equal(Color.Red.ToArgb(), Assert.IsType<AnnotationRectangle>(items[0]).Color.ToArgb());
            Assert.Equal(new Rectangle(200, 60, 30, 30), items[1].ObjectBounds);
            Assert.True(b.EnableUI);
        }
    }
}
