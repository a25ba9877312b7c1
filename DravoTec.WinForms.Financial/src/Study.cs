/*
 * Base for chart studies: it keeps a study's name, source price series, visibility, axis and
 * lazily created output series, and computes values by passing the owner chart's price data to the
 * CalculateValues override. Attach sets the Chart link that most members depend on. Before it,
 * setters only store values, while HasValidDataBinding, ResetSeriesData, BindSeries and
 * UpdateValues dereference Chart and so need it set. Changes go through Invalidate, which marks
 * NeedRecalc and recalculates only for a visible study on an active chart with AutoRecalc on.
 * IPersistable reads and writes the same fields in one method, with bSaving choosing the
 * direction.
 */
using System;
using System.ComponentModel;
using System.Drawing.Design;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
  [TypeConverter(typeof(StudyInstanceDescriptorConverter))]
  [Study("", AnalyticalStudy.Unknown)]
  public abstract class Study : PropertyGridCustomizer, IPersistable
  {
    #region Members
    const SourceData sourceDataDefault = SourceData.ClosePrice;
    const bool bVisibleDefault = true;

    /// <summary>
    /// Null until Attach; IsAttached tests it, and many members return early while it is null.
    /// </summary>
    internal Analytical Chart;
    private string userName;
    private StudySeriesCollection studySeriesCollection;
    protected AxisY studyAxis;
    protected internal bool hasGallery;
    /// <summary>
    /// Set when Name is assigned, so the getter stops falling back to the resource-derived name and
    /// ShouldSerializeName reports true.
    /// </summary>
    bool nameSetByUser;
    private LocalizedResources commandsResources;
    private bool runTime;
    /// <summary>
    /// True once ShowIncompleteResult is set explicitly; while false and attached, the chart's own
    /// setting is returned instead of the local field.
    /// </summary>
    bool exShowIncompleteResults;
    internal AdornmentCollection titlePainter;

    /// <summary>
    /// Starts true so the first UpdateValues after binding computes values; UpdateValues clears it
    /// after a successful run.
    /// </summary>
    protected internal bool needRecalc = true;
    private SourceData dataSource = SourceData.ClosePrice;
    private DataSeriesEditor _dataSeriesEditor = DataSeriesEditor.ClosePrice;
    protected internal bool visible = true;
    bool showIncompleteResult = true;
    #endregion Members

    #region Class characteristics

    internal Study() {
      userName = string.Empty;
      studySeriesCollection = null;
      studyAxis = null;
    }
    
    #endregion Class characteristics

    protected abstract AxisY GetStudyAxis();

    internal bool RunTime { get { return runTime; } set { runTime = value; } }

    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public override bool IsRunTime 
    {
      get
      {
        // The forced RunTime flag wins; otherwise a detached study counts as design time and an
        // attached one follows the owner chart's design-mode flag.
        if (runTime)
          return true;
        if (Chart == null)
          return false;
        return !Chart.OwnerChart.IsDesignMode;
      }
    }

    internal bool IsAttached
    { 
      get
      { 
        return (Chart != null); 
      } 
    }

    public bool ShowIncompleteResult
    {
      get
      {
        if (!this.IsAttached || this.exShowIncompleteResults)
          return this.showIncompleteResult;
        return this.Chart.ShowIncompleteResult;
      }
      set
      {
        // Also runs when the value is unchanged but not yet set explicitly, so assigning the
        // current value still detaches it from the chart's setting.
        if (this.showIncompleteResult != value || !this.exShowIncompleteResults)
        {
          this.exShowIncompleteResults = true;
          this.showIncompleteResult = value;
          this.Invalidate(true);
        }
      }
    }

    /// <summary>
    /// Returns to following the chart's setting; the local value goes back to true, the same
    /// default used when serializing.
    /// </summary>
    public void ResetShowIncompleteResult()
    {
      this.exShowIncompleteResults = false;
      this.showIncompleteResult = true;
      this.Invalidate(true);
    }

    internal LocalizedResources Resources
    {
      get
      {
        if (IsAttached)
          return Chart.OwnerChart.Resources;
        else
        {
          // A detached study loads its own Commands resource set once and reuses it; an attached
          // one uses the owner chart's resources.
          if (commandsResources == null)
          {
            commandsResources = new LocalizedResources();
            commandsResources.GetResourceSet("Commands", null);
          }
          return commandsResources;
        }
      }
    }

    internal AdornmentCollection TitlePainter { get { return titlePainter; } set { titlePainter = value; } }

    #region Serialize and Non - Serialize

    /// <summary>
    /// Always marks the study stale, so a hidden or detached study recomputes on its next update;
    /// the immediate recompute and optional rescale need a visible study on an active chart with
    /// AutoRecalc on.
    /// </summary>
    internal virtual void Invalidate(bool recalculateScale)
    {
      NeedRecalc = true;
      if (!Visible)
        return;

      if (!IsAttached)
        return;

      if (!Chart.IsActive)
        return;

      if (Chart.AutoRecalc)
      {
        UpdateValues();
        if (recalculateScale)
          Chart.OwnerChart.AttachedChart.RecalculateScale();
      }
    }

    /// <summary>
    /// Resets each output series' data according to the binding, pushes every series to the chart,
    /// then commits all changes in one step.
    /// </summary>
    internal void BindSeries()
    {
      ResetSeriesData();
      foreach (StudySeries studySeries in Series.GetAllSeries())
        Chart.UpdateSeries(studySeries);

      Chart.CommitDataChanges();
    }

    #region IPersistable Members

    void IPersistable.Serialize(bool bSaving, IPersistBase chartWriter)
    {
      SerializeStudy(bSaving, chartWriter);
    }

    internal virtual void SerializeStudy(bool bSaving, IPersistBase chartWriter)
    {
      // The flag comes first so that, on load, Name is read only when it was user-set; default
      // names are rebuilt from resources instead.
      chartWriter.Serialize("NameSetByUser", ref nameSetByUser, false);
      if (nameSetByUser)
        chartWriter.Serialize("Name", ref userName);

      this.dataSource = (SourceData)chartWriter.Serialize("DataSeries",
        this.dataSource, sourceDataDefault);

      #region AxisY
      studyAxis = (AxisY)chartWriter.Serialize("AxisY",
        studyAxis, null, ObjFlags.Symmetric);
      #endregion AxisY

      StudySeriesCollection seriesCollection;
      // On save the current collection is written; on load a fresh one from CreateSeriesCollection
      // is handed to the reader and the returned object is then stored.
      if (bSaving)
        seriesCollection = studySeriesCollection;
      else
        seriesCollection = CreateSeriesCollection();

      seriesCollection = (StudySeriesCollection)chartWriter.Serialize("StudySeriesCollection",
        seriesCollection, null, ObjFlags.Resource | ObjFlags.Symmetric | ObjFlags.ReadOnlyProps);
      if (!bSaving)
        studySeriesCollection = seriesCollection;

      chartWriter.Serialize("Visible", ref visible, bVisibleDefault);

      // Handled only when FileVersion is at least 1; for older files these fields keep their
      // current values.
      if (chartWriter.FileVersion >= 1)
      {
        chartWriter.Serialize("ShowIncompleteResultSetByUser", ref this.exShowIncompleteResults, false);
        // The flag is serialized first, so on load ShouldSerializeShowIncompleteResult already
        // reflects the stored flag and decides whether the value follows.
        if (this.ShouldSerializeShowIncompleteResult())
          chartWriter.Serialize("ShowIncompleteResult", ref this.showIncompleteResult, true);
      }

      // A loaded study has stale values, so the next UpdateValues recomputes.
      if (!bSaving)
        NeedRecalc = true;
    }

    #endregion IPersistable Members

    internal virtual void UpdateSeriesVisibility(bool bVisible)
    {
      if (!IsAttached)
        return;

      // Showing rebinds and recomputes before the series become visible; the study axis is
      // assigned only while visible, and the legend call receives the negated flag.
      if (bVisible)
      {
        BindSeries();
        UpdateValues();
      }

      Series.SetVisible(bVisible);
      if (studyAxis != null)
        Series.SetAxisY(bVisible ? studyAxis : null);
      ShowHideStudySeriesLegendItems(!bVisible);
    }

    protected void ShowHideStudySeriesLegendItems(bool bShow)
    {
      // Does nothing unless ShowsLegendItems returns true, and then only touches series for which
      // IsSeriesIndexVisible returns true; both return false in this class.
      if (!ShowsLegendItems())
        return;

      int seriesCount = ((System.Collections.ICollection)Series).Count;
      for (int nSeries = 0; nSeries < seriesCount; nSeries++)
      {
        if (!IsSeriesIndexVisible(nSeries))
          continue;
        this.Chart.SetLegendItemVisible(Series[nSeries], bShow);                 
      }
    }

    internal virtual bool NeedRecalc { get { return this.needRecalc; } set { this.needRecalc = value; } }
    internal virtual string GetStudyName() { return Resources.GetString(StudyNameLink + StudyNameRes); }
    internal virtual string EmptySeriesData() { return Resources.GetString(StudyNameLink + StudyLegendRes); }
    
    /// <summary>
    /// When attached, series are created on the attached chart with indexes after its existing
    /// series, e.g. with 10 chart series and count 2 they take indexes 10 and 11. The container's
    /// gallery validation is switched off during creation and restored afterward. When detached,
    /// plain StudySeries objects are made. Every series starts as a line gallery, and hasGallery
    /// records whether chart-backed series were made.
    /// </summary>
    internal StudySeries[] CreateSeries(int count)
    {
      Chart studySeriesClient = null;
      IContainerX ownerControl = null;

      bool ownerValidateSeriesGallery = false;

      StudySeries[] studySeries = new StudySeries[count];

      if (IsAttached)
      {
        studySeriesClient = this.Chart.OwnerChart.AttachedChart;

        ownerControl = this.Chart.OwnerChart.Container;
        ownerValidateSeriesGallery = ownerControl.ValidateSeriesGallery;

        ownerControl.ValidateSeriesGallery = false;
      }

      for (int i = 0; i < count; i++)
      {
        StudySeries newSeries;
        if (studySeriesClient == null)
          newSeries = new StudySeries();
        else
          newSeries = new StudySeries(studySeriesClient, studySeriesClient.Series.Count + i);

        studySeries[i] = newSeries;
        SeriesAttributes attributes = newSeries.Attributes;
        attributes.Gallery = Gallery.Lines;
      }

      if (ownerValidateSeriesGallery)
        ownerControl.ValidateSeriesGallery = ownerValidateSeriesGallery;

      hasGallery = studySeriesClient != null;

      return studySeries;
    }

    internal virtual StudySeriesCollection CreateSeriesCollection()
    {
      return new StudySeriesCollection(CreateSeries(1));
    }
    #endregion Serialize and Non - Serialize

    internal string StudyNameLink
    {
      get
      {
        // Takes the first attribute whose type is exactly StudyAttribute and uses its ToString
        // text; returns null when none matches.
        foreach (Attribute attribute in Attribute.GetCustomAttributes(GetType()))
          if (attribute.GetType() == typeof(StudyAttribute))
            return attribute.ToString();
        return null;
      }
    }
    internal static string StudyNameRes { get { return "_study_name"; } }
    internal static string StudyLegendRes { get { return "_study_legend"; } }
    
    internal virtual void Attach(Analytical designer)
    {
      // Chart is set first because the ambient and title steps read from it; if Series creates the
      // collection here, CreateSeries sees the study as attached and makes chart-backed series.
      Chart = designer;
      foreach (StudySeries studySeries in Series.GetAllSeries())
        ((IRequiresAmbient)studySeries.Attributes).SetAmbient(Chart.OwnerChart.Ambient);
      SetSeriesTitle();
    }

    internal virtual void Hide()
    {
      Visible = false;
    }

    internal virtual void MarkForRecalc()
    {
      NeedRecalc = true;
    }

    /// <summary>
    /// Returns false without computing when the binding is invalid or nothing is stale. Otherwise
    /// it hands CalculateValues the renderer's price values, the bound series index, the chart's Y
    /// data, the chart index of the first output series and the value count, then clears the stale
    /// flag.
    /// </summary>
    internal virtual bool UpdateValues()
    {
      if (!HasValidDataBinding())
        return false;

      if (!NeedRecalc)
        return false;

      CompactedFinancialData dataContainer = Chart.OwnerChart.Renderer;
      IFinancialSeries priceData = dataContainer;
      int nDataSeries = Chart.OwnerChart.DataBindingSettings.GetSeriesIndex(DataSeries);
      int firstPriceIndx = Chart.IndexOfSeries(this.Series.GetSeries(0));
      CalculateValues((IDataArrayEx)priceData.Values, nDataSeries,
        (IDataArrayEx)((IData)dataContainer.ChartData).Y, firstPriceIndx, priceData.ValueCount, ShowIncompleteResult);

      NeedRecalc = false;
      return true;
    }

    internal virtual void ResetSeriesData()
    {
      bool validBinding = HasValidDataBinding();
      _ = ((IFinancialSeries)Chart.OwnerChart.Renderer).ValueCount;
      foreach (StudySeries studySeries in Series.GetAllSeries())
      {
        if (validBinding)
          studySeries.Data = null;
        else
          studySeries.Data = new NullSeries();
      }
    }

    internal virtual void SetSeriesTitle()
    {
      // Any title already on the first series is kept; only a null one receives the study name.
      if (((PointAttributes)Series[0]).Text != null)
        return;
      Series[0].InternalText = Name;
    }

    /// <summary>
    /// Valid when the source maps to an index below the renderer's LabelCount, e.g. with LabelCount
    /// 4 a mapped index of 3 is valid, while 4 or -1 is not.
    /// </summary>
    internal virtual bool HasValidDataBinding()
    {
      int nDataSeries = this.Chart.OwnerChart.DataBindingSettings.GetSeriesIndex(this.DataSeries);
      return nDataSeries >= 0 && nDataSeries < ((IFinancialSeries)this.Chart.OwnerChart.Renderer).LabelCount;      
    }
    
    #region calculations
    /// <summary>
    /// Does nothing in this class; UpdateValues is its caller here.
    /// </summary>
    internal virtual void CalculateValues(IDataArrayEx study, int nDataSeries, IDataArrayEx price, int firstPriceIndx, int elemCount, bool showIncompleteResult)
    {
    }
    #endregion calculations

    internal virtual bool IsMultiSeries()
    {
      return false;
    }
    internal virtual int MapSeriesIndex(int nDataSeries)
    {
      return nDataSeries;
    }
    internal virtual bool ShowsLegendItems()
    {
      return false;
    }
    internal virtual bool IsSeriesIndexVisible(int nStudySeriesIndex)
    {
      return false;
    }
    /// <summary>
    /// Converts a chart series index into an offset from the first output series, e.g. with the
    /// first at 5 and 3 series, indexes 5, 6 and 7 are owned.
    /// </summary>
    internal bool OwnsSeries(int nSeriesIndx)
    {
      int nSiblingSeries = nSeriesIndx - Series[0].SeriesIndex;
      if (nSiblingSeries < 0 || nSiblingSeries >= ((System.Collections.ICollection)Series).Count)
        return false;
      return true;
    }

    #region IStudy Members
    [Browsable(false)]
    public virtual string Name
    {
      get
      {
        // The default name is fetched lazily and cached in userName; an empty userName is what
        // marks it as not yet fetched.
        if (!nameSetByUser && userName == string.Empty)
          userName = this.GetStudyName();
            
        return this.userName;
      }
      set
      {
        // An empty value is rejected because the getter treats an empty userName as unset.
        if (value == string.Empty )
          throw new ArgumentException();
            
        this.userName = value;
        this.nameSetByUser = true;
        if (!IsAttached)
          return;

        this.Chart.RefreshLegendState();
        // Only a visible study writes the name to its pane title; reading AxisY here may create
        // and assign the axis.
        if (this.Visible)
          this.AxisY.Pane.Title.Text = this.userName;
      }
    }

    [DefaultValue(SourceData.ClosePrice)]
    public SourceData DataSeries
    { 
      get
      {
        return dataSource;
      }
      set
      {
        // Only a real change invalidates, so repeated assignments cause no recompute.
        if( this.dataSource != value )
        {
          this.dataSource = value;
          this.Invalidate(true);
        }
      }
    }

    [Editor("DravoTec.WinForms.Financial.Editors.ExternalEditor", typeof(UITypeEditor))]
    [DefaultValue(DataSeriesEditor.ClosePrice)]
    [EditorBrowsable(EditorBrowsableState.Never)]
    public DataSeriesEditor DataSeriesEditor
    {
      get
      {
        return this._dataSeriesEditor;
      }
      set
      {
        SourceData oldDataSource = this.dataSource;

        // The value is applied for a trial binding check and rolled back when no valid series
        // matches it. A study not yet on a chart has no binding to check and takes the value.
        this.dataSource = (SourceData)value;
        if (this.IsAttached && !this.HasValidDataBinding())
          this.dataSource = oldDataSource;
        else
        {
          this.Invalidate(true);
          this._dataSeriesEditor = value;
        }
      }
    }

    [DefaultValue(true)]
    [Browsable(false)]
    public virtual bool Visible 
    {
      get 
      {
        return this.visible;
      }
      set 
      {
        // The value is stored even when detached. Series visibility changes only on an active
        // chart, while the legend refresh and rescale run whenever the study is attached.
        this.visible = value;
        if (!this.IsAttached)
          return;

        if (this.Chart.IsActive)
          this.UpdateSeriesVisibility(value);

        this.Chart.RefreshLegendState();
        this.Chart.OwnerChart.AttachedChart.RecalculateScale();
      }
    }

    [Browsable(false)]
    public virtual bool IsPriceStudy 
    { 
      get { return false; } 
    }

    [Browsable(false)]
    public virtual AxisY AxisY
    {
      get
      {
        if (!IsAttached)
          return null;
        // Resolved on first access through GetStudyAxis and assigned to the series; it stays
        // cached until serialization replaces it.
        if (studyAxis == null)
        {
          studyAxis = GetStudyAxis();
          Series.SetAxisY(studyAxis);
        }
        return studyAxis;
      }
    }

    [Browsable(false)]
    public virtual StudySeriesCollection Series
    {
      get
      {
        // Created on demand; if this happens before Attach, the series are detached StudySeries
        // objects.
        if (studySeriesCollection == null)
        {
          studySeriesCollection = this.CreateSeriesCollection();
          SetSeriesTitle();
        }
        return studySeriesCollection;
      }
    }

    public double this[int point] 
    {
      get { return this[0, point]; }
    }
    public double this[int series, int point]
    {
      get
      {
        // A detached study or a series offset past the collection yields Data.Hidden; otherwise
        // the value is read from the chart's Y data at the first output series index plus the
        // offset.
        if (IsAttached && series < ((System.Collections.ICollection)Series).Count)
          return ((IData)this.Chart.OwnerChart.Renderer.ChartData).Y[Series[0].SeriesIndex + series, point];
        return Data.Hidden;
      }
    }

    public double this[DateTime date]
    {
      get { return this[date, 0]; }
    }
    public double this[DateTime date, int series]
    {
      get 
      {
        // Stays -1 when detached or when no point matches the date; otherwise the found point
        // index is used to read the value.
        double result = -1;
        if (IsAttached)
        {
          result = ((FinancialGallery)Chart).FindPointIndex(date);
          if (result != -1)
            result = this[series, (int)result];
        }

        return result;
      }
    }

    #endregion IStudy Members
    #region DesignTimeSerialization

    [EditorBrowsable( EditorBrowsableState.Never )]
    public bool ShouldSerializeName()
    {
      return nameSetByUser;
    }

    [EditorBrowsable( EditorBrowsableState.Never )]
    public bool ShouldSerializeShowIncompleteResult()
    {
      return this.exShowIncompleteResults;
    }

    #endregion DesignTimeSerialization
  }
}
