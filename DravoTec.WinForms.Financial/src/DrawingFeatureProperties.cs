namespace DravoTec.WinForms.Financial
{
    using DravoTec.WinForms;
    using DravoTec.WinForms.Internal;
    using System;
    using System.ComponentModel;
    using System.Drawing.Design;

    public abstract partial class DrawingFeature
    {
        /// <summary>
        /// The Custom* and *XValue fields hold the values as set or loaded. The private
        /// startValue/endValue/startX/endX fields hold what is actually drawn, and recalculation
        /// overwrites them from the data.
        /// </summary>
        internal string CustomName;
        internal bool VisibleFlag = true;
        internal bool FreeDrawEnabled;
        internal SourceData DataSeriesSource = def_dataSeries;
        internal double CustomStartPrice;
        internal double CustomEndPrice;
        internal double StartXValue;
        internal double EndXValue;

        internal DrawSeries drawSeriesValue = DrawSeries.ClosePrice;

        /// <summary>
        /// Gets or sets feature name.
        /// </summary>
        public virtual string Name
        {
            get
            {
               // The default name is generated only while attached and is then kept, so later
               // reads return the same name. A detached feature with no name returns an empty
               // string.
               if (this.IsAttached)
					if(this.CustomName.Length == 0)
						this.CustomName = this.CreateDefaultName();

                return CustomName;
            }
            set
            {
                CustomName = value;
            }
        }

        /// <summary>
        /// Gets or sets whether drawing is visible (visible by default).
        /// </summary>
        [DefaultValue(true)]
        [Browsable(false)]
        public bool Visible
        {
            get
            {
                return VisibleFlag;
            }
            set
            {
                // The chart is refreshed only when the flag actually changes.
                if (VisibleFlag != value)
                {
                    VisibleFlag = value;
                    this.Refresh();
                }
            }
        }

        /// <summary>
        /// Gets or sets whether drawing differs from source data (free-draw).
        /// </summary>
        internal bool IsFreeDraw
        {
            get
            {
                return FreeDrawEnabled;
            }
            set
            {
                if (FreeDrawEnabled != value)
                {
                    FreeDrawEnabled = value;
                    this.MarkDirty();
                    this.Refresh();
                }
            }
        }

        /// <summary>
        /// Gets or sets data source.
        /// </summary>
        [DefaultValue(def_dataSeries)]
        internal SourceData DataSeries
        {
            get
            {
                return DataSeriesSource;
            }
            set
            {
                if (DataSeriesSource != value)
                {
                    DataSeriesSource = value;
                    MarkDirty();
                    Refresh();
                }
            }
        }

        /// <summary>
        /// Gets or sets the source for drawing coordinates: custom or one of the standard data source.
        /// </summary>
        /// <remarks>
        /// Setting this property to a value other than DrawSeries.CustomPrice is equivalent to setting IsFreeDraw = false, 
        /// and the bounding data points are updated. Using DrawSeries.CustomPrice sets IsFreeDraw = true, keeping the current 
        /// bounding data points.
        /// </remarks>
        [Editor("DravoTec.WinForms.Financial.Editors.ExternalEditor", typeof(UITypeEditor))]
        [DefaultValue(DrawSeries.ClosePrice)]
        public DrawSeries DrawSeries
        {
            get
            {
                return drawSeriesValue;
            }
            set
            {
				// A standard source is tried tentatively, and the feature must be attached because
				// the host's price data is read. If the data lacks that series, the previous
				// source and free-draw flag are restored and DrawSeries keeps its old value.
				if (value != DrawSeries.CustomPrice)
				{
                    SourceData data = this.DataSeriesSource;
                    bool free = this.FreeDrawEnabled;

					// Free draw is cleared first because HasSeriesData returns true for any source
					// while in free-draw mode.
					this.FreeDrawEnabled = false;
					// The cast maps DrawSeries to SourceData by numeric value.
					this.DataSeriesSource = (SourceData)value;
					IFinancialSeries series = this.AttachedAnalytical.OwnerChart.Renderer;
					if (this.HasSeriesData(series.LabelCount))
					{
						MarkDirty();
						Refresh();
					}
					else
					{
						this.DataSeriesSource = data;
						this.FreeDrawEnabled = free;
						return;
                    }
                }
				else
				{
					// Custom prices keep the current bounding points. Only the free-draw flag
					// changes, and its setter does the dirty marking and refresh.
					IsFreeDraw = true;
				}
                // Reached only when the new value has been accepted.
                drawSeriesValue = value;
            }
        }

        /// <summary>
        /// Gets or sets line attributes.
        /// </summary>
        [NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Line Line
        {
            get
            {
                // Created lazily. The chart ambient is applied at creation if the feature is
                // already attached.
                if (line == null)
                {
                    line = new Line(ElementColor.FinancialDrawingFeature);
                    this.ApplyLineAmbient();
                }
                return line;
            }
            set
            {
                this.line = value;
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets start price margin value (valid only when no source data is used).
        /// </summary>
        public double StartPrice
        {
            get
            {
                return startValue;
            }			
            set
            {
                // Compared with CustomStartPrice rather than the getter's value, which may hold a
                // price read from a data series. The fields are written directly so that switching
                // to custom price causes a single MarkDirty and Refresh.
                if (value == CustomStartPrice)
                    return;

                startValue = CustomStartPrice = value;
                drawSeriesValue = DrawSeries.CustomPrice;
                FreeDrawEnabled = true;
                this.MarkDirty();
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets or sets end price margin value (valid only when no source data is used).
        /// </summary>
        public double EndPrice
        {
			get
			{
				return endValue;
			}
			set
			{
				// Same rule as StartPrice: the comparison is against the custom value, not the
				// drawn one.
				if (value == CustomEndPrice)
					return;

                endValue = CustomEndPrice = value;
                drawSeriesValue = DrawSeries.CustomPrice;
                FreeDrawEnabled = true;
                this.MarkDirty();
                this.Refresh();
			}
        }

        /// <summary>
        /// Gets or sets start margin date (valid only when no source data is used).
        /// </summary>
        public DateTime StartDate
        {
            get
            {
                // For sorted data StartX is an OLE Automation date. Otherwise it is a point index
                // (see ComputeIndexRange), and then this date is not a chart date.
                return DateTime.FromOADate(StartX);
            }
            set
            {
				StartX = value.ToOADate();
            }
        }

        /// <summary>
        /// Gets or sets end margin date (valid only when no source data is used).
        /// </summary>
        public DateTime EndDate
        {
			get
			{
				return DateTime.FromOADate(EndX);
			}
			set
			{
				EndX = value.ToOADate();
			}
        }

        /// <summary>
        /// Gets or sets start data index (valid only when valid data source is used).
        /// </summary>
        [Browsable(false)]
        public double StartX
        {
            get
            {
                return startX;
            }
			set
			{
				// Compared with the requested value, because the returned startX may have been
				// snapped to the X of the nearest data point.
				if (value == StartXValue)
					return;

                startX = StartXValue = value;
                this.MarkDirty();
                this.Refresh();
			}
        }

        /// <summary>
        /// Gets or sets end data index (valid only when valid data source is used).
        /// </summary>
        [Browsable(false)]
        public double EndX
        {
            get
            {
                return endX;
            }
            set
            {
                if (value == EndXValue)
					return;

				endX = EndXValue = value;
                this.MarkDirty();
                this.Refresh();
            }
        }

        /// <summary>
        /// Gets whether instance is in a run-time mode.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
        public override bool IsRunTime
        {
            // The null check must come first because Host is reached through the chart.
            get { return AttachedAnalytical != null && !AttachedAnalytical.OwnerChart.IsDesignMode; }
        }

        /// <summary>
        /// Gets the feature name followed by its date range.
        /// </summary>
        internal string DisplayName
        {
            get
            {
                return Name + " " + StartDate.ToShortDateString() + "-" + EndDate.ToShortDateString();
            }
        }
    }
}
