/*
 * Provides the shared base for financial chart galleries that plug into a Financial owner: it
 * activates on the owner's attached chart, saves and restores the Y axis ForceZero setting, and
 * runs the derived CalculateChart whenever data or settings change. Attach must run before
 * activation or mouse handling, because nearly every member reads OwnerChart without a null check.
 * While active, the gallery becomes the owner's mouse and paint extension. A left-button press in
 * the plot area starts a drag that draws reversible track lines, anchor lines or a selection line
 * in screen coordinates. The drag ends on release, and a zoom drag reports its value range through
 * OnRangeChanged. Drag state lives in SelectionAnchor, m_nTrackX, AnchorPixel, m_dValue,
 * selectionRect and TipAttached, and -1 in the numeric fields means unset.
 */
namespace DravoTec.WinForms.Financial
{
	using System;
	using System.ComponentModel.Design;
	using System.ComponentModel.Design.Serialization;
	using System.Drawing;
	using System.Collections;
	using System.Drawing.Drawing2D;
	using System.Windows.Forms;
	using System.ComponentModel;	

	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;
	using DravoTec.WinForms.Financial.Internal;

	[DesignerSerializer("DravoTec.WinForms.Financial.Internal.FinancialGallerySerializer",
	typeof(CodeDomSerializer))]
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public abstract class FinancialGallery : IPersistable, IGalleryTypeEx, IPaintX, IDataSeriesRequirements, IMouseX
	{
		/// <summary>
		/// Set only by Attach, and null until then; activation, painting and mouse handling all
		/// dereference it directly.
		/// </summary>
		internal Financial OwnerChart;
		bool m_bActive;
		internal Axis CurrentAxis;
		protected bool IsRestoring;
		/// <summary>
		/// Nesting counter for SuspendUpdate and ResumeUpdate; AutoRecalc is true only while it is
		/// zero.
		/// </summary>
		int m_nSuspendUpdateCount;
		/// <summary>
		/// Y axis ForceZero captured by SaveChartInfo on activation and written back by
		/// RestoreChartInfo on deactivation.
		/// </summary>
		bool m_bSavedForceZero;
		/// <summary>
		/// The gallery's own ForceZero choice: PreProcessGallery(true) pushes it onto the Y axis,
		/// and PreProcessGallery(false) reads it back before the chart setting is restored.
		/// </summary>
		bool m_bForceZero;
		/// <summary>
		/// Both cursors are loaded once, in the first Attach call with a non-null owner.
		/// </summary>
		Cursor m_bDrawing;
		Cursor m_bZoomCursor;
		EventHandler m_eMouseLeave;
		/// <summary>
		/// True from an accepted mouse-down until mouse-up; it separates hover handling from drag
		/// handling.
		/// </summary>
		internal bool TipAttached;

		protected internal abstract void PaintGallery(int nGallery, PaintMarkBase pms, out int pnChangeSeries, out int pnChangePoint);
		protected internal abstract GalleryProp GetGalleryProperties(int nGallery);
		protected internal abstract Bitmap GetGalleryBitmap();
		protected internal abstract string[] GetGalleryString();
		protected internal abstract void ConfigureChartData(IDualData chartData);
		protected internal abstract void CalculateChart();

		/// <summary>
		/// Set by CalculateGallery and cleared by PaintBeforeDefault and on deactivation;
		/// RecalculateOnPaint only acts while it is set.
		/// </summary>
		bool m_bEventsEnabled = true;
		/// <summary>
		/// Axis value of the current drag end, or -1 when no drag is in progress.
		/// </summary>
		internal double SelectionAnchor = -1d;
		/// <summary>
		/// Client X of the drawn track line, or -1 when none is drawn, so a move does not try to
		/// erase a line that is not there.
		/// </summary>
		int m_nTrackX = -1;
		internal int AnchorPixel = -1;
		/// <summary>
		/// Rounded axis value at mouse-down; on release of a zoom drag it forms one end of the
		/// reported range.
		/// </summary>
		double m_dValue = -1d;
		/// <summary>
		/// Client-coordinate selection with a fixed origin; width and height may go negative when
		/// dragging up or left.
		/// </summary>
		internal Rectangle selectionRect = Rectangle.Empty;

		public FinancialGallery()
		{
			OwnerChart = null;
			m_bActive = false;

			// The delegate is kept so that Attach(null) can unsubscribe the same instance it
			// subscribed.
			m_eMouseLeave = new EventHandler(this.OnMouseLeave);
			// SetDefaults is virtual, so a derived override runs here before the derived
			// constructor body.
			SetDefaults();
		}

		void IPersistable.Serialize(bool bSaving, IPersistBase pers)
		{
			SerializeChart( bSaving, pers );
		}

		protected internal virtual void SerializeChart(bool bSaving, IPersistBase pers)
		{
			if (!bSaving)
			{
				// A load clears any pending suspensions so the restored gallery recalculates
				// automatically.
				m_nSuspendUpdateCount = 0;
			}
		
			IsRestoring = !bSaving;
		}

		void IGalleryType.Reset()
		{
		}

		int IGalleryType.GetNumSeries(int nGallery)
		{
			return GetNumberOfSeries();
		}

		GalleryProp IGalleryType.GetProperties(int nGallery)
		{
			return GetGalleryProperties(nGallery);
		}

		object IGalleryType.GetAttr(int nGallery, GalleryAttribute nAttr, object param, PaintMarkBase pms)
		{
			return GetGalleryAttr(nGallery, nAttr, param, pms);
		}

		void IGalleryType.Paint(int nGallery, PaintMarkBase pms, out int pnChangeSeries, out int pnChangePoint)
		{
			// The Bar gallery index is passed on regardless of the nGallery argument.
			PaintGallery((int)Gallery.Bar, pms, out pnChangeSeries, out pnChangePoint);
		}

		protected internal virtual void SetDefaults()
		{
			m_nSuspendUpdateCount = 0;
			m_bForceZero = false;
		}

		protected internal virtual void ResetChart()
		{
			SetDefaults();
			// SetDefaults zeroes the suspend counter first, so AutoRecalc is true and the
			// recalculation below is not skipped for that reason.
			RecalculateChart();
		}

		protected internal virtual int GetNumberOfSeries()
		{
			return 1;
		}

		protected internal virtual object GetGalleryDesign()
		{
			return new RandomGalleryDesign(OwnerChart);
		}

		protected internal virtual object GetGalleryAttr(int nGallery, GalleryAttribute nAttr, object param, PaintMarkBase pms)
		{
			// Design, Bitmap16, SampleData and HiddenSeries return values; ResetState resets and
			// then falls through to null, as do SizeDefault and any other attribute.
			switch (nAttr)
			{
				case GalleryAttribute.Design:
					return GetGalleryDesign();

				case GalleryAttribute.ResetState:
					ResetChart();
					break;
	
				case GalleryAttribute.Bitmap16:
					return GetGalleryBitmap();

				case GalleryAttribute.SampleData:
					return 1;

				case GalleryAttribute.SizeDefault:
					break;

                case GalleryAttribute.HiddenSeries:
                    return GetGalleryString();
            }

			return null;
		}

		protected internal virtual void RecalculateChart()
		{          
			// Nothing is recalculated without an owner, without an attached chart, or while
			// updates are suspended.
			if (OwnerChart == null || (OwnerChart.AttachedChart == null || !AutoRecalc))
            {
                return;
            }
			if (IsActive)
			{
				IDualData chartData = OwnerChart.AttachedChart;
				if ((null != chartData))
				{
					// Data is computed first, then the scale is rebuilt from it, then the display
					// is repainted with both.
					CalculateChart();
					OwnerChart.AttachedChart.RecalculateScale();
					RepaintAmbient();
				}
			}
		}

		void IGalleryTypeEx.Activate(int nGallery, bool bActivate, int nSeriesActive, IDualData chartData)
		{
			Activate(nGallery, bActivate, nSeriesActive, chartData);
		}

		bool IGalleryTypeEx.CanActivate(int nGallery, int nSeries)
		{
			return CanActivate(nSeries);
		}

		bool IGalleryTypeEx.ConvertData(int nGallery)
		{
			return ConvertData();
		}

		bool IGalleryTypeEx.ScaleResize(int nGallery, IGraphicsEx gx, ref Rectangle pRect, bool printing)
		{
			return ScaleResize(nGallery, gx, ref pRect, printing);
		}

		void IGalleryTypeEx.OverrideWizardValidation(ValidationInfo validationInfo)
		{
			OverrideWizardValidation(validationInfo);
		}

		protected internal virtual void Activate(int nGallery, bool bActivate, int nSeriesActive, IDualData chartData)
		{
			// Activation always installs the extensions, even when CalculateGallery fails and the
			// gallery stays inactive.
			if (bActivate)
			{
				// The chart's ForceZero must be saved before PreProcessGallery(true) overwrites it
				// with the gallery's value.
				SaveChartInfo(OwnerChart.AttachedChart);

				CurrentAxis = OwnerChart.AttachedChart.AxisX;

				// Routes the owner's mouse and paint callbacks to this gallery's IMouseX and
				// IPaintX implementations.
				OwnerChart.MouseExtension = this;
				OwnerChart.PaintExtension = this;

				PreProcessGallery(true);
				m_bActive = CalculateGallery(chartData);
			}
			else 
			{
				// Deactivation is a no-op unless the gallery actually became active.
				if (m_bActive)
				{
					// PreProcessGallery(false) captures the gallery's ForceZero before
					// RestoreChartInfo puts the saved chart value back, so both values survive the
					// switch.
					PreProcessGallery(false);
					ProcessGallery(false);
					OwnerChart.Renderer.DisableDualData();
					RestoreChartInfo(OwnerChart.AttachedChart);
					OwnerChart.AttachedChart.RecalculateScale();
					// Clears the owner's gallery selection by passing a null type.
					OwnerChart.Gallery.SelectGalleryByType((Type)null);

					m_bActive = false;
				}
			}
		}

		protected internal virtual bool CanActivate(int nSeries)
		{
            return IsGoodConfiguration();
		}

		protected internal virtual bool IsGoodConfiguration()
		{
			// The required data-series flags become the validation target, checked against the
			// series count from the binding settings.
			ValidationInfo info = new ValidationInfo( null, 0, false, (long)GetRequiredDataSeries() );
			IsApplicableConfiguration(info, OwnerChart.DataBindingSettings.SeriesNumber );
			
			return info.IsStillValid;
		}

		protected internal virtual bool ConvertData()
		{
            IDualData chartData = OwnerChart.AttachedChart;
            // Returns true whenever chart data exists, even if the calculation fails; only a
            // successful calculation marks the gallery active.
            if (chartData == null)
            {
                return false;
            }
            if (CalculateGallery(chartData) && !IsActive)
            {
                m_bActive = true;
            }

			return true;
		}

		protected internal virtual bool ScaleResize( int nGallery, IGraphicsEx gx, ref Rectangle pRect, bool printing )
		{           
            // With compression on and a negative step, the step is pushed to at least the
            // interval's magnitude. For Month, a step of -7 becomes -30, while -45 is left alone.
            if (this.CurrentAxis != null && this.CurrentAxis.Step < 0 && OwnerChart.CompressionOptions.Enabled)
            {
                Compression eCompression = OwnerChart.CompressionOptions.Interval;
                switch (eCompression)
                {
                    case Compression.Year:
                        {
                            if (this.CurrentAxis.Step > -365)
                            {
                                this.CurrentAxis.Step = -365;
                            }
                        }
                        break;
                    case Compression.Quarter:
                        {
                            if (this.CurrentAxis.Step > -90)
                            {
                                this.CurrentAxis.Step = -90;
                            }
                        }
                        break;
                    case Compression.Month:
                        {
                            if (this.CurrentAxis.Step > -30)
                            {
                                this.CurrentAxis.Step = -30;
                            }
                        }
                        break;
                }
            }

            // A zero-width compressed axis is widened by one; for example, Min 5 and Max 5 become
            // 5 to 6.
            if (this.CurrentAxis != null && OwnerChart.CompressionOptions.Enabled && this.CurrentAxis.Min == this.CurrentAxis.Max)
            {
                this.CurrentAxis.Max = this.CurrentAxis.Min + 1;
            }
			// Always false; the adjustments above are made in place on the axis.
			return false;
		}

		protected internal virtual bool OverrideWizardValidation(ValidationInfo validationInfo)
		{
			// Wizard validation turns off crosstab, sets the series path, and checks against the
			// number of numeric columns instead of the bound series count.
			validationInfo.TryCrosstab = false;
			validationInfo.SeriesConfigPath = "FeSeries";
			IsApplicableConfiguration(validationInfo, validationInfo.Columns.Numerics);
			return validationInfo.IsStillValid;
		}

		protected internal virtual void IsApplicableConfiguration(ValidationInfo validationInfo, int dataSeries)
		{
			OwnerChart.DataBindingSettings.ValidateBinding(validationInfo, dataSeries);
		}

		protected internal virtual void SaveChartInfo(Chart chart)
		{
            // The casts expect AxisY to be an Axis instance.
            Axis yaxis = (Axis)chart.AxisY;
            m_bSavedForceZero = yaxis.ForceZero;
		}

		protected internal virtual void RestoreChartInfo(Chart chart)
		{
            Axis yaxis = (Axis)chart.AxisY;
            yaxis.ForceZero = m_bSavedForceZero;
        }

        protected internal virtual bool CalculateGallery(IDualData chartData)
        {
            // No Y data or a failed configuration check leaves the chart data untouched and
            // returns false.
            IData data = chartData.RawData;
            if (!data.Y.HasData)
            {
                return false;
            }
            if (!IsGoodConfiguration())
            {
                return false;
            }
            ConfigureChartData(chartData);      
            ProcessGallery(true);
            // Re-enables the paint-time check in RecalculateOnPaint after a successful
            // calculation.
            m_bEventsEnabled = true;

            return true;
        }

		protected internal virtual void PreProcessGallery(bool bActivate)
		{
			// On activation this selects this gallery type, refreshes the palette and applies the
			// gallery's ForceZero. On deactivation it stops paint events, reloads the palette from
			// the chart and keeps the current ForceZero.
			if (bActivate)
			{
				OwnerChart.Gallery.SelectGalleryByType(GetType());
				OwnerChart.PaletteHandler.RefreshPalette();
				((Axis)OwnerChart.AttachedChart.AxisY).ForceZero = m_bForceZero;
				return;
			}
			m_bEventsEnabled = false;
			OwnerChart.PaletteHandler.LoadFromChart();
			m_bForceZero = ((Axis)OwnerChart.AttachedChart.AxisY).ForceZero;
		}

		protected internal virtual void ProcessGallery(bool bActivate)
		{
            // The base class only computes on activation; deactivation does nothing here.
            if (bActivate)
            {
                CalculateChart();
            }
		}

        internal double PixelToRoundedValue(int pixel)
        {
            double value;
            // Math.Round uses round-half-to-even, so 2.5 gives 2 and 2.6 gives 3. A result of 0,
            // including one from -0.4, is replaced by 1, so this never returns 0.
            value = System.Math.Round(CurrentAxis.PixelToValue(pixel));

            if (value == 0)
            {
                value = 1;
            }			
            return value;
        }

        internal virtual void UpdateSelectionEdge( int delta )
        {

        }

        internal virtual void ResetDragState()
        {
            // Repaints first, which wipes the reversible lines, then marks the track line as gone
            // so the next move does not try to erase it.
            RepaintAmbient();
            m_nTrackX = -1;
        }

        internal virtual void SetDragState(bool increment, int x)
        {

        }     

        internal void DrawLabelBlack(string text, System.Drawing.Graphics gDC, System.Drawing.Font font, int xFill, ref int x, System.Drawing.Rectangle plotArea)
        {
            DrawLabel(text, gDC, font, xFill, ref x, plotArea, System.Drawing.Brushes.Black);
        }

        internal void DrawLabel(string text, System.Drawing.Graphics gDC, System.Drawing.Font font, int xFill, ref int x, System.Drawing.Rectangle plotArea, System.Drawing.Brush brush)
        {
            // x is advanced by the text width whether or not anything is drawn. For example, x 10
            // and text 40 pixels wide leave x at 50.
            SizeF textSize = gDC.MeasureString(text, font);           

            if (xFill > 0)
            {
                // The overlay covers the strip from x to xFill just above the plot area, so xFill
                // must be greater than x for the bitmap to have a width.
                Rectangle bitmapRect = new Rectangle(x, (int)(plotArea.Top - textSize.Height - 1), xFill - x, (int)(textSize.Height + 1));
                Bitmap overlayBitmap = new Bitmap(bitmapRect.Width, bitmapRect.Height, gDC);
                Graphics overlayGraphics = Graphics.FromImage(overlayBitmap);
                overlayGraphics.SetClip(new Rectangle(0, 0, bitmapRect.Width, bitmapRect.Height));
                // The chart adornment is painted into the overlay first, so the label sits on the
                // chart's own background.
                Internal.AdornmentPainter.Draw(overlayGraphics, bitmapRect, OwnerChart.AttachedChart);
                // The text is drawn only if it ends before the plot area's right edge; otherwise
                // only the background strip is painted.
                if (x + textSize.Width < plotArea.X + plotArea.Width)
                {
                    overlayGraphics.DrawString(text, font, brush, new RectangleF(0, -1, textSize.Width, textSize.Height), StringFormat.GenericDefault);
                }
                // The overlay Graphics is disposed before its bitmap is drawn onto gDC.
                overlayGraphics.Dispose();
                gDC.DrawImage(overlayBitmap, bitmapRect);
                overlayBitmap.Dispose();
            }
            x = x + (int)textSize.Width;
        }

		bool IMouseX.MouseDown(MouseEventArgs e)
		{
			return ProcessMouseDown(e);
		}

		bool IMouseX.MouseMove(MouseEventArgs e)
		{
			return ProcessMouseMove(e); 
		}

		bool IMouseX.MouseUp(MouseEventArgs e)
		{
			return ProcessMouseUp(e);
		}

		internal virtual bool ProcessMouseDown(MouseEventArgs e)
		{
            // A press is accepted only inside the plot area, with the left button, and when the
            // rendered data has Y values; every path returns false.
            Rectangle bounds = OwnerChart.Container.PlotArea;
            if (!bounds.Contains(e.X, e.Y))
            {
                return false;
            }
            if (e.Button != System.Windows.Forms.MouseButtons.Left)
            {
                return false;
            }
            if (((IData)OwnerChart.Renderer.ChartData).Y.HasData == false)
            {
                return false;
            }
            // An empty-text tip handler is attached for the length of the drag so tooltips do not
            // show, and TipAttached records that the drag is on.
            OwnerChart.AttachedChart.GetTip += new GetTipEventHandler(this.OnGetTipEmpty);
            TipAttached = true;
            m_dValue = PixelToRoundedValue(e.X);
            // The owner's Theme picks the interaction: Left draws a track line, Center starts a
            // rectangle selection, and Right starts a zoom range with anchor and track lines.
            switch (OwnerChart.Theme)
            {
                case TextAlignment.Left:
                    m_nTrackX = e.X;
                    SelectionAnchor = m_dValue;
                    if (OwnerChart.ShowPanesTitle != 0)
                    {
                        UpdateSelectionEdge((int)SelectionAnchor - 1);
                        OverlapTrackLines();
                    }
                    break;

                case TextAlignment.Center:
                    SelectionAnchor = m_dValue;
                    selectionRect = new Rectangle(e.X, e.Y, 0, 0);
                    break;

                case TextAlignment.Right:
                    // The anchor pixel comes from the rounded value, so the anchor line snaps to a
                    // whole axis value rather than the raw mouse X.
                    AnchorPixel = CurrentAxis.ValueToPixel(m_dValue);
                    m_nTrackX = e.X;
                    SelectionAnchor = m_dValue;
                    SetDragState(true, e.X);
                    // m_nTrackX is cleared around the anchor drawing and then set 2 pixels right
                    // of the mouse for the first track line.
                    m_nTrackX = -1;
                    OverlapAnchorLines();
                    m_nTrackX = e.X + 2;
                    OverlapTrackLines();
                    ((Control)OwnerChart.AttachedChart).Cursor = m_bZoomCursor;
                    break;
            }
            return false;
        }

		internal virtual bool ProcessMouseMove(MouseEventArgs e)
		{
            // In Center and Right modes the cursor depends on position: inside the first pane it
            // is the drawing or zoom cursor, elsewhere in the client area it is No, and outside
            // the client area it is Arrow.
            if (OwnerChart.Theme == TextAlignment.Center || OwnerChart.Theme == TextAlignment.Right)
            {
                Rectangle paneRect = OwnerChart.AttachedChart.Panes[0].BoundingRectangle;
                if (paneRect.Contains(e.X, e.Y))
                {
                    ((Control)OwnerChart.AttachedChart).Cursor = (OwnerChart.Theme == TextAlignment.Center) ? m_bDrawing : m_bZoomCursor;
                    // Without an active drag, hovering still calls SetDragState with increment
                    // true.
                    if (!TipAttached)
                    {
                        SetDragState(true, e.X);
                    }
                }
                else
                {
                    Rectangle clientRect = ((Control)OwnerChart.Container.Window).ClientRectangle;
                    if (clientRect.Contains(e.X, e.Y))
                    {
                        ((Control)OwnerChart.AttachedChart).Cursor = Cursors.No;
                    }
                    else
                    {
                        ((Control)OwnerChart.AttachedChart).Cursor = Cursors.Arrow;
                    }
                }
            }
            else if (((Control)OwnerChart.AttachedChart).Cursor != Cursors.Arrow)
            {
                ((Control)OwnerChart.AttachedChart).Cursor = Cursors.Arrow;
            }

            // Without a drag, only OnMouseOver pane titles get hover tracking: leaving the plot
            // area resets it, and in the zero Theme value the selection edge follows the mouse.
            if (!TipAttached)
            {
                if (OwnerChart.ShowPanesTitle == ShowPanesTitle.OnMouseOver)
                {
                    Rectangle plotArea = OwnerChart.Container.PlotArea;
                    if (!plotArea.Contains(e.X, e.Y))
                    {
                        ResetDragState();
                    }
                    else if (OwnerChart.Theme == 0)
                    {
                        double dNewValue = PixelToRoundedValue(e.X);
                        UpdateSelectionEdge((int)dNewValue - 1);
                        m_nTrackX = e.X;
                    }
                }
                return false;
            }

            switch (OwnerChart.Theme)
            {
                case TextAlignment.Left:
                case TextAlignment.Right:
                    {
                        Rectangle plotArea = OwnerChart.Container.PlotArea;
                        if (!plotArea.Contains(e.X, e.Y))
                        {
                            return false;
                        }
                        double dNewValue = PixelToRoundedValue(e.X);
                        // The lines are drawn reversibly, so drawing at the old position again
                        // erases them before the new position is drawn.
                        if (m_nTrackX != -1)
                        {
                            if (OwnerChart.Theme == TextAlignment.Right || (OwnerChart.Theme == 0 && OwnerChart.ShowPanesTitle != 0))
                            {
                                OverlapTrackLines();
                            }
                        }
                        m_nTrackX = e.X;
                        if (OwnerChart.Theme == TextAlignment.Right)
                        {
                            // In Right mode the track line sits 3 pixels right of the mouse.
                            m_nTrackX += 3;
                        }
                        SelectionAnchor = dNewValue;
                        // Any non-zero Theme value updates the drag state and draws. The zero
                        // value draws only when pane titles are shown, and moves the selection
                        // edge one below the rounded value.
                        if (OwnerChart.Theme != 0)
                        {
                            SetDragState(false, e.X);
                            OverlapTrackLines();
                        }
                        else if (OwnerChart.ShowPanesTitle != 0)
                        {
                            UpdateSelectionEdge((int)dNewValue - 1);
                            OverlapTrackLines();
                        }
                        break;
                    }

                case TextAlignment.Center:
                    {
                        SelectionAnchor = PixelToRoundedValue(e.X);
                        Rectangle paneRect = OwnerChart.AttachedChart.Panes[0].BoundingRectangle;
                        // The selection line is erased here and drawn again after the rectangle is
                        // updated.
                        OverlapSelection();
                        if (paneRect.Contains(e.X, e.Y))
                        {
                            selectionRect.Width = e.X - selectionRect.X;
                            selectionRect.Height = e.Y - selectionRect.Y;
                            SetDragState(false, e.X);
                        }
                        else if (paneRect.Contains(e.X, selectionRect.Y))
                        {
                            selectionRect.Width = e.X - selectionRect.X;
                        }
                        else if (paneRect.Contains(selectionRect.X, e.Y))
                        {
                            selectionRect.Height = e.Y - selectionRect.Y;
                        }
                        else
                        {
                            selectionRect.Height = paneRect.Height - (selectionRect.Y - paneRect.Y);
                            selectionRect.Width = paneRect.Width - (selectionRect.X - paneRect.X);
                        }
                        OverlapSelection();
                        break;
                    }
            }
            return false;
        }

		internal virtual bool ProcessMouseUp(MouseEventArgs e)
		{
            // Releases are ignored unless a drag was started by ProcessMouseDown.
            if (!TipAttached)
            {
                return false;
            }
            OwnerChart.AttachedChart.GetTip -= new GetTipEventHandler(this.OnGetTipEmpty);
            TipAttached = false;
            switch (OwnerChart.Theme)
            {
                case TextAlignment.Left:
                case TextAlignment.Right:
                    if (OwnerChart.Theme == TextAlignment.Right)
                    {
                        // The two ends are ordered so OnRangeChanged gets the smaller value first;
                        // an anchor of 10 and a drag value of 25 give OnRangeChanged(10, 25).
                        if (m_dValue > SelectionAnchor)
                        {
                            double dSwap = m_dValue;
                            m_dValue = SelectionAnchor;
                            SelectionAnchor = dSwap;
                        }
                        OnRangeChanged(m_dValue, SelectionAnchor);
                    }
                    SelectionAnchor = -1d;
                    if (OwnerChart.Theme == TextAlignment.Right || (OwnerChart.Theme == 0 && OwnerChart.ShowPanesTitle != 0))
                    {
                        // Erases the last track line under the same condition that drew it during
                        // the move.
                        OverlapTrackLines();
                    }
                    m_nTrackX = -1;
                    if (OwnerChart.ShowPanesTitle != 0)
                    {
                        ResetDragState();
                    }
                    if (OwnerChart.Theme == TextAlignment.Right)
                    {
                        // A zoom drag is a one-shot mode: Theme returns to Left once it completes.
                        OwnerChart.Theme = TextAlignment.Left;
                    }
                    ((Control)OwnerChart.AttachedChart).Cursor = Cursors.Arrow;
                    break;

                case TextAlignment.Center:
                    OverlapSelection();
                    SelectionAnchor = -1d;
                    // A No cursor means the release happened outside the pane, and then the mode
                    // also falls back to Left.
                    if (((Control)OwnerChart.AttachedChart).Cursor == Cursors.No)
                    {
                        OwnerChart.Theme = TextAlignment.Left;
                    }
                    ((Control)OwnerChart.AttachedChart).Cursor = Cursors.Arrow;
                    break;
            }
            return false;
		}

		internal void OnMouseLeave(object sender, EventArgs e)
		{
			// Leaving the window during a drag keeps the drag state; only idle tracking is reset.
			if (!TipAttached)
			{
				((Control)OwnerChart.AttachedChart).Cursor = Cursors.Arrow;
				ResetDragState();
			}
		}

		DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags IDataSeriesRequirements.RequiredDataSeries
		{
			get
			{
				return GetRequiredDataSeries();
			}
		}

		protected internal virtual GoodSourceDataFlags GetRequiredDataSeries()
		{
			return GoodSourceDataFlags.None;
		}

        internal void PaintGalleryDelegate(int nGallery, PaintMarkBase pms, out int pnChangeSeries, out int pnChangePoint) 
        {
            // Painting is delegated to the owner's Bar gallery object, and its change outputs are
            // then overwritten with 0 and 1.
            IGalleryType igt = OwnerChart.Container.GetGalleryObj( Gallery.Bar );
            igt.Paint( (int)Gallery.Bar, pms, out pnChangeSeries, out pnChangePoint );
            pnChangeSeries = 0;
            pnChangePoint = 1;
        }

        protected internal virtual void AddToChart()
        {
        }

        protected internal virtual void RemoveFromChart()
        {
        }

		protected internal virtual void Attach(Financial finext)
		{
			// A non-null owner subscribes to its window's MouseLeave. A null argument unsubscribes
			// from the previous owner, which is why OwnerChart is replaced only at the end.
			if (finext != null)
			{
				Control window = (Control)finext.Container.Window;

				window.MouseLeave += m_eMouseLeave;

				if (m_bDrawing == null)
				{
					IResourceProvider resProvider = finext;
					m_bDrawing = resProvider.GetCursor("res.Drawing.cur");
					m_bZoomCursor = resProvider.GetCursor("res.ZoomCursor.ico");
				}
			}
			else if (OwnerChart != null)
			{
				Control window = (Control)OwnerChart.Container.Window;

				window.MouseLeave -= m_eMouseLeave;
			}
			OwnerChart = finext;
		}

		protected internal virtual bool InitializeCommands(Financial finX, CommandCollection commands)
		{
			return false;
		}

		internal void RepaintAmbient()
		{
			// Repaints only when attached, an ambient display exists, and the gallery is active.
			if (IsAttached && OwnerChart.Ambient != null && IsActive)
			{
				((IAmbientDisplay)OwnerChart.Ambient).Repaint();
			}
		}

		internal bool IsActive
		{
            get
            {
                return m_bActive;
            }
		}

		internal bool IsAttached
		{
			get
			{
                return OwnerChart != null;
			}
		}

		protected internal virtual void OnDataChanged() 
		{
		}

		internal virtual void OnRangeChanged(double from, double to)
		{
		}

		internal virtual void OnSelectionEnded()
		{
		}

		/// <summary>
		/// The X values are treated as ascending. An exact match returns its index, and a date
		/// between points returns the earlier point. A date before the first point or after the
		/// last returns -1; with X values 10, 20 and 30, dates 20 and 25 give 1, while 5 and 35
		/// give -1.
		/// </summary>
		internal int FindPointIndex(DateTime date)
		{
            double dateValue;
            IDataEx chartData = OwnerChart.Renderer.ChartData;
            IDataArray xValues = ((IData)chartData).X;
            int pointCount;
            if (xValues.HasData == false)
            {
                return -1;
            }
            dateValue = date.ToOADate();

            int index = 0;
            pointCount = ((IData)chartData).Points;
            for (; index < pointCount; index++)
            {
                if (dateValue == xValues[index])
                {
                    return index;
                }
                if (dateValue < xValues[index])
                {
                    return index - 1;
                }
            }
            return -1;  
		}

		/// <summary>
		/// Suspensions nest: each call raises the count, and RecalculateChart does nothing until
		/// every one has been resumed.
		/// </summary>
		public void SuspendUpdate()
		{
			m_nSuspendUpdateCount++;
		}
		
		public void ResumeUpdate()
		{
			// Extra resumes are ignored. Resuming does not itself trigger a recalculation.
			if (m_nSuspendUpdateCount > 0)
			{
				m_nSuspendUpdateCount--;
			}
		}

		internal bool AutoRecalc
		{
			get
			{
				return m_nSuspendUpdateCount==0;
			}
		}

		/// <summary>
		/// The base class returns the caller's decision unchanged; derived galleries can override
		/// to change it.
		/// </summary>
		internal virtual bool AllowSeriesAttribute(SeriesAttributes series, bool allow)
		{
			return allow;
		}

		internal virtual bool AllowSeriesStyle(SeriesAttributes series, bool allow)
		{
			return allow;
		}

		internal virtual bool AllowSeriesValue(SeriesAttributes series, bool allow)
		{
			return allow;
		}

		bool IPaintX.PaintBackground(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
		{
			return PaintBackground( gx, r, printing, logX, logY );
		}

		/// <summary>
		/// PaintBeforeDefault clears the events flag, so RecalculateOnPaint only reacts if a
		/// calculation ran after the last PaintBefore call.
		/// </summary>
		bool IPaintX.PaintBefore(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
		{
			return PaintBeforeDefault( gx, r, printing, logX, logY );
		}

		bool IPaintX.PaintRecalc(IGraphicsEx gx, Rectangle r, bool printing)
		{
			return RecalculateOnPaint(gx, r, printing);
		}

		bool IPaintX.PaintAfter(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
		{
			return PaintAfterDefault(gx, r, printing, logX, logY);
		}

		protected virtual bool PaintBackground(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
		{
			return false;
		}

		internal virtual bool PaintBeforeDefault(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
		{
			m_bEventsEnabled = false;
			return false;
		}

		internal virtual bool RecalculateOnPaint(IGraphicsEx gx, Rectangle r, bool printing)
		{
			if (m_bEventsEnabled)
			{
				// When the gallery is inactive or its configuration no longer validates, the
				// ambient scale is asked to paint its scale twice.
				if (!(IsActive && CanActivate(-1)))
				{
					OwnerChart.Ambient.ScaleInfo.m_flags |= ScaleFlags.PaintScaleTwice;
				}
			}

			return false;
		}

		internal virtual bool PaintAfterDefault(IGraphicsEx gx, Rectangle r, bool printing, int logX, int logY)
		{
			return false;
		}

		private void OverlapLine(Rectangle screenRect) 
		{
			// The line runs diagonally across the screen rectangle. Drawing it a second time at
			// the same place restores the pixels, which is how the selection line is erased.
			ControlPaint.DrawReversibleLine(new Point(screenRect.Left, screenRect.Top),
				new Point(screenRect.Right, screenRect.Bottom), Color.Black);
		}

		private void OverlapFrame(Rectangle screenRect)
		{
			// A one-pixel-wide reversible frame from one pixel below the top acts as a vertical
			// bar; a second identical call erases it.
			ControlPaint.DrawReversibleFrame(new Rectangle(screenRect.X,
				screenRect.Top + 1, 1, screenRect.Height),
				Color.Transparent,
				FrameStyle.Thick);
		}

		private void OverlapSelection() 
		{
            try
            {
                // Errors while mapping or drawing the selection line are ignored.
                Rectangle screenRect = ((Control)OwnerChart.Container.Window).RectangleToScreen(this.selectionRect);
                this.OverlapLine(screenRect);
            }
            catch
            {
            }
		}

		private void OverlapTrackLines()
		{
			Pane pane;
			IDisposable disposable;

			// Every visible pane with a positive proportion gets a track line. The plot area is
			// used only when there are no panes, because the loop returns before the fallback.
			if(((RequiresAmbientCollection) OwnerChart.AttachedChart.Panes).Count != 0)
			{
				IEnumerator enumerator = ((IEnumerable)OwnerChart.AttachedChart.Panes).GetEnumerator();
				
				try
				{
					while (enumerator.MoveNext()) 
					{
						pane = (Pane)enumerator.Current;

						if (pane.Visible)
						{
							if (pane.Proportion > 0.0)
							{
								OverlapTrackLine(pane.BoundingRectangle);
							}
						}
					}
					return;
				}
				finally 
				{
					if (null != (disposable = enumerator as IDisposable)) 
					{
						disposable.Dispose();
					}
				}
			}
			OverlapTrackLine(OwnerChart.Container.PlotArea);
		}

		private void OverlapTrackLine(Rectangle rect) 
		{
			// Only X is replaced by the tracked position; the pane's vertical extent is kept.
			rect.X = m_nTrackX;
			try
			{
				rect = ((Control)OwnerChart.Container.Window).RectangleToScreen(rect);
				OverlapFrame(rect);
			}
			catch
			{
			}
		}

		private void OverlapAnchorLines()
		{
			// Anchor lines go on every pane with a positive proportion, without checking Visible.
			foreach (Pane pane in (IEnumerable)OwnerChart.AttachedChart.Panes)
			{
				if (pane.Proportion > 0.0)
				{
					try
					{
						Rectangle rect = pane.BoundingRectangle;
						rect.X = AnchorPixel;
						rect = ((Control)OwnerChart.Container.Window).RectangleToScreen(rect);
						OverlapFrame(rect);
					}
					catch
					{
					}
				}
			}
		}

		private void OnGetTipEmpty(object sender, GetTipEventArgs e)
		{
			// Blanking the tip text keeps tooltips from showing while a drag is in progress.
			e.Text = "";
		}
	}
}
