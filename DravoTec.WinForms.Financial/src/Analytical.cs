/*
 * Shows financial prices in a chart as four hidden-by-default low, open, close and high study
 * series, together with technical studies, drawing features, a price legend item and a category
 * bar. Activation through ProcessGallery rebuilds the list of defined price series and attaches
 * them to the renderer's chart data. It then picks the built-in gallery that draws prices from
 * PriceDisplay and shows the legend command and category bar; deactivation undoes these steps. The
 * price series are created on first use by GetPriceSeries and cached by PriceSeriesRole, so every
 * property that reads them shares the same objects. Hover feedback is painted straight onto the
 * control from adornments built out of the title mask, and their keyed items pull live values
 * through GetPriceLabelInfo and GetDrawingLabelInfo using _hoverPoint. While the chart theme is
 * Center, mouse down and up fill _curUILine with coordinates, and a drawing feature is then built
 * by reflection from the selected command.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Internal.Highlight;
using DravoTec.WinForms.Galleries;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Gallery that shows prices, volume, technical studies and drawing features.
	/// </summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class Analytical : FinancialGallery, ILegendItemCollection, IGalleryTypeHitTest
	{
		/// <summary>
		/// Each value is also the slot index in _stockStudySeries; GetPriceSeries casts the role to
		/// int, so the four values must stay 0 to 3.
		/// </summary>
		internal enum PriceSeriesRole
		{
			LowSeries = 0,
			OpenSeries = 1,
			CloseSeries = 2,
			HighSeries = 3
		}

		/// <summary>
		/// Only feeds the DefaultValue attribute of PriceTitleMask; the live mask starts from
		/// _pricesPaneTitleMask, whose "***" placeholder is replaced with a localized string in
		/// Attach.
		/// </summary>
		private const string DefaultPricesPaneTitleMask = "%T%Ll%Ol%ClChange =%Dp%Hl";

		private const int DefaultMaxPanes   = 4;
		/// <summary>
		/// Percentage given to the price pane on activation when no proportion has been stored yet
		/// (stored value -1).
		/// </summary>
		private const double DefaultPricePaneProportion = 40.0;
		private const bool DefaultShowIncompleteResult = true;

		#region Fields

		private PriceDisplay    _priceDisplay;

		/// <summary>
		/// Set by the PriceDisplay setter. It stops DefaultPriceDisplay from choosing a display and
		/// is the flag ShouldSerializePriceDisplay returns.
		/// </summary>
		private bool            _userConfiguredPriceDisplay;
		/// <summary>
		/// Latch for DefaultPriceDisplay so the automatic choice is made once. OnDataChanged,
		/// loading and the setter clear it to allow a new choice.
		/// </summary>
		private bool            _priceSeriesGalleryChanged;

		/// <summary>
		/// Four slots indexed by PriceSeriesRole, filled on demand by GetPriceSeries and dropped by
		/// CleanUpStockSeries.
		/// </summary>
		private StudySeriesCollection _stockStudySeries;
		/// <summary>
		/// Series in the order they are attached to the chart data; the list position is handed to
		/// StudySeries.Attach by AddSeries.
		/// </summary>
		private ArrayList     _definedDataSeries;
		/// <summary>
		/// Kept in step with _definedDataSeries; while it is above zero, CalculateChart leaves the
		/// chart data alone.
		/// </summary>
		private int             _definedDataSeriesCount;

		// category bar used by the analytical gallery to show
		// the values of the point under the cursor
		internal AnalyticalCategoryBar legendBox;

		/// <summary>
		/// True when the category bar was visible at deactivation, so activation can show it again;
		/// IsAnalyticalCategoryBarVisible reports it as visible meanwhile.
		/// </summary>
		internal bool          legendBoxCollapsed;

		/// <summary>
		/// Label text captured when a drag starts; SetDragState prints it before the "to" text on
		/// later calls.
		/// </summary>
		private string         _selectionStartText;

		/// <summary>
		/// Non-null once InitializeCommands has accepted a collection; RestoreCommands sets it back
		/// to null, and the legend slot methods index into it.
		/// </summary>
		internal CommandCollection commands;

		/// <summary>
		/// Legend part for the prices series
		/// </summary>
		private CustomLegendItem _priceBoxItem;

		/// <summary>
		/// Set by a right click on any pane other than the main pane; reset to null on every mouse
		/// down inside the plot area.
		/// </summary>
		internal Pane drawingPane;

		/// <summary>
		/// Studies
		/// </summary>
		private StudiesCollection _studies;

		/// <summary>
		/// Drawing features
		/// </summary>
		private DrawingsCollection _drawings;

		/// <summary>
		/// Coordinates of the drawing in progress: Low and Open hold the start x and price, Close
		/// and High the end x and price.
		/// </summary>
		private PriceBar _curUILine;
		/// <summary>
		/// The value FinCommandID.DrawingFeatures means nothing is selected; ProcessMouseUp creates
		/// a feature only for values above it.
		/// </summary>
		private FinCommandID _selectedDrawingFeature;
		/// <summary>
		/// True only inside ActivateGalleryData's study loop. It lets UpdateSeries attach series
		/// before IsActive is true and keeps CommitDataChanges from committing.
		/// </summary>
		private bool _suppressCommit;

		/// <summary>
		/// Parallel to barIndexes: the original color of each point made transparent by
		/// UpdateBarColors, with Color.Empty where the point had no explicit color.
		/// </summary>
		internal System.Drawing.Color[]	barColors;
		internal int[]					barIndexes;

		private bool _priceBoxItemTextSetByUser;
		/// <summary>
		/// One hit-test object reused for every drawing under the cursor.
		/// </summary>
		private DrawingFeatureUI _drawingTooltip;
		/// <summary>
		/// Adornments of the price pane title; null means PaintPriceTitle must rebuild them from
		/// the mask on its next call.
		/// </summary>
		private AdornmentCollection _priceTitle;
		/// <summary>
		/// Set only while a study title is drawn, so the GetDrawingLabelInfo callback knows which
		/// study to read.
		/// </summary>
		private Study _hoverStudy;
		/// <summary>
		/// Makes NextItem return its single legend item once per legend loop; BeforeLoop clears it.
		/// </summary>
		private bool _legendItemDone;

		/// <summary>
		/// Position of the two legend slots inserted into the sub-commands of command 29474, or -1
		/// when none are inserted.
		/// </summary>
		private int _cmdIndexInCatBarLegend = -1;
		/// <summary>
		/// Text shown for a hidden value; loaded from resources in Attach when not restoring.
		/// </summary>
		private string _categoryBarCommonText = string.Empty;
		/// <summary>
		/// The "***" part is replaced once in Attach with the localized change text.
		/// </summary>
		private string _pricesPaneTitleMask = "%T%Ll%Ol%Cl***%Dp%Hl";
		internal int maxPanes = DefaultMaxPanes;
		/// <summary>
		/// -1 means no proportion stored yet; GetPricePaneSize then uses
		/// DefaultPricePaneProportion.
		/// </summary>
		private double _pricePaneProportion = -1.0;
		private bool _showIncompleteResult = DefaultShowIncompleteResult;
		private string _PricesLegendText = string.Empty;
		/// <summary>
		/// Point index the hover titles show; -1 after ResetDragState, which forces the next
		/// UpdateSelectionEdge to repaint.
		/// </summary>
		private int _hoverPoint = -1;

		#endregion

		public Analytical()
		{
			_priceDisplay = PriceDisplay.None;
			_userConfiguredPriceDisplay = _priceSeriesGalleryChanged = false;
			_stockStudySeries = null;
			_definedDataSeries = null;
			_definedDataSeriesCount = 0;
			_studies = null;
			_studies = new StudiesCollection(this);
			_drawings = new DrawingsCollection(this);
			// Zeroes all four drawing coordinates so no stale drawing can be read before the first
			// mouse down.
			_curUILine.Open = _curUILine.High = _curUILine.Low = _curUILine.Close = 0;
			// Starts with no drawing feature selected.
			_selectedDrawingFeature = FinCommandID.DrawingFeatures;
		}

		#region Overridden implementation of Gallery

		protected internal override object GetGalleryAttr(int nGallery, GalleryAttribute nAttr, object param, PaintMarkBase pms)
		{
			// Only DynamicSeries is answered here, by mapping the current series through the
			// studies; every other attribute goes to the base gallery.
			switch(nAttr)
			{
				case GalleryAttribute.DynamicSeries:
					return this.GetDynamicSeries(pms);

				default:
					return base.GetGalleryAttr(nGallery, nAttr, param, pms);
			}
		}

		/// <summary>
		/// Used by the meta file generation.
		/// </summary>
		/// <returns>Object containing popupmenu bitmap, or null.</returns>
		protected internal override Bitmap GetGalleryBitmap()
		{
			return DrawingHelpers.LoadImageResource("Analytical");
		}

		/// <summary>
		/// Retrieves Gallery texts used in wizards as well as on the insert popup menu.
		/// </summary>
		/// <returns>Texts used to call the gallery by name.</returns>
		protected internal override string[] GetGalleryString()
		{
			string []ret;
			ret = new string[1];
			// The wizard and popup show one localized name.
			ret[0] = ((IResourceProvider)OwnerChart).GetString("analytical_chart_name");
			return ret;
		}

		/// <summary>
		/// Collection of supported gallery attributes.
		/// </summary>
		/// <param name="nGallery">The desired gallery.</param>
		/// <returns>A collection of supported gallery properties.</returns>
		protected internal override GalleryProp GetGalleryProperties(int nGallery)
		{
			return GalleryProp.Data2D2YXyz | GalleryProp.FixedType | GalleryProp.DualData | GalleryProp.FinancialChart | GalleryProp.DirectionXYFixed | GalleryProp.RegularSeriesId;
		}

		protected internal override void PaintGallery(int nGallery, PaintMarkBase pms, out int pnChangeSeries, out int pnChangePoint)
		{
			PaintGalleryDelegate(nGallery, pms, out pnChangeSeries, out pnChangePoint);
		}

		protected internal override void SetDefaults()
		{
			// Resets to automatic price display: with both flags false, the next PriceDisplay read
			// lets DefaultPriceDisplay choose again.
			base.SetDefaults();
			_priceDisplay = PriceDisplay.None;
			_userConfiguredPriceDisplay = _priceSeriesGalleryChanged = false;
		}

		protected internal override void SerializeChart(bool bSaving, IPersistBase pers)
		{
			StudiesCollection studies;
			DrawingsCollection drawings;
			StudySeriesCollection stockStudySeries;

			base.SerializeChart(bSaving, pers);

			// These three values exist only in file version 1 and later; older files keep the
			// in-memory values.
			if (pers.FileVersion >= 1)
			{
				pers.Serialize("ShowIncompleteResult", ref _showIncompleteResult, DefaultShowIncompleteResult);
				pers.Serialize("PricesLegendTextSetByUser", ref _priceBoxItemTextSetByUser, false);
				// The legend text is written only when the user set it, which is known because the
				// flag is serialized on the line above.
				if (ShouldSerializePricesLegendText())
					pers.Serialize("PricesLegendText", ref _PricesLegendText);
			}

			// Must come before the PriceDisplay block, because on load ShouldSerializePriceDisplay
			// reads this flag to decide whether a stored display follows.
			pers.Serialize("UserConfiguredPriceDisplay", ref _userConfiguredPriceDisplay, false);
			if (ShouldSerializePriceDisplay())
			{
				_priceDisplay = (PriceDisplay)pers.Serialize("PriceDisplay", _priceDisplay, PriceDisplay.None);
				// The stored display may change which title items are shown, so the cached title
				// is dropped for rebuilding.
				this.ClearPriceTitle();
			}

			if (!(bSaving))
			{
				// After a load, DefaultPriceDisplay may again choose a display if the user never
				// configured one.
				_priceSeriesGalleryChanged = false;
			}

			if (bSaving)
			{
				studies = _studies;
				drawings = _drawings;
				stockStudySeries = _stockStudySeries;
			}
			else
			{
				studies   = new StudiesCollection(this);
				drawings  = new DrawingsCollection(this);
				// Four empty slots, one per PriceSeriesRole, for the loaded price series.
				stockStudySeries = new StudySeriesCollection(new StudySeries[4]);
			}

			studies   = (StudiesCollection)pers.Serialize("Studies", studies, null, ObjFlags.NotNull);
			drawings  = (DrawingsCollection)pers.Serialize("Drawings", drawings, null, ObjFlags.NotNull);

			legendBox = (AnalyticalCategoryBar)pers.Serialize("AnalyticalCategoryBar", legendBox, null, ObjFlags.SubObj);
			pers.Serialize("AnalyticalLegendCategBar", ref legendBoxCollapsed, false);

			pers.Serialize("PricesPaneTitleMask", ref _pricesPaneTitleMask);
			pers.Serialize("MaxPanes", ref maxPanes, DefaultMaxPanes);
			pers.Serialize("PricePaneProportion", ref _pricePaneProportion, -1.0);

			stockStudySeries = (StudySeriesCollection)pers.Serialize("PriceSeries", stockStudySeries, null, ObjFlags.NotNull);

			// Swaps the loaded collections in. _priceBoxItem is cleared so the legend item is
			// rebuilt on demand with the loaded legend text.
			if (!(bSaving))
			{
				_studies = studies;
				_stockStudySeries = stockStudySeries;
				_drawings = drawings;
				_priceBoxItem = null;
			}
		}

		protected internal override void RemoveFromChart()
		{
			// Drops the cached price series before the base removes the gallery.
			CleanUpStockSeries();
			base.RemoveFromChart();
		}

		protected internal override void Attach(Financial finext)
		{
			// A null argument means detaching. The category bar, command changes and defined
			// series are torn down before the base detaches, while OwnerChart can still be used.
			if (finext == null)
			{
				if (legendBox != null)
				{
					OwnerChart.Container.RemoveBar((IDockableBar)legendBox);
					OwnerChart.RefreshLayout();
				}

				this.RestoreCommands(OwnerChart, commands);
				ClearDefinedSeries();
			}

			base.Attach (finext);

			if (finext == null)
			{
				return;
			}

			if (legendBox != null)
			{
				legendBox.Financial = finext;
			}

			// When restoring or loading designer output, the existing price series, studies and
			// drawings must be reconnected to the chart's ambient and to this gallery.
			if (IsRestoring || finext.IsInitializingFromDesignerOutput)
			{
				if (_stockStudySeries != null)
				{
					StudySeries [] studySeries = _stockStudySeries.GetAllSeries();

					foreach (StudySeries studyS in studySeries)
					{
						if (studyS != null)
						{
							((IRequiresAmbient)studyS.Attributes).SetAmbient(OwnerChart.Ambient);
						}
					}
				}

				foreach (Study study in _studies)
				{
					study.Attach (this);
				}

				foreach (DrawingFeature drawing in _drawings)
				{
					drawing.Attach (this);
				}
			}
			else
			{
				// A fresh attach loads the localized hidden-value text and fills the change
				// placeholder of the title mask.
				IResourceProvider resources = finext;
				_categoryBarCommonText = resources.GetString("HiddenString");
				// Replace has an effect only while the mask still contains "***", so a second
				// attach leaves it unchanged.
				_pricesPaneTitleMask = _pricesPaneTitleMask.Replace("***", resources.GetString("ChangeString"));
			}

			// Restoring lasts for one attach only.
			IsRestoring = false;
		}

		/// <summary>
		/// Only the first call with a non-null collection and chart is accepted; every path returns
		/// false. It adds sub-command 29468 at the front of the DrawingFeatureUI command and adds
		/// the legend command only when the gallery is active.
		/// </summary>
		protected internal override bool InitializeCommands(Financial finX, CommandCollection commands)
		{
			if (this.commands != null)
				return false;

			if(commands == null)
				return false;

			if(finX == null)
				return false;

			this.commands = commands;

			Command cmd = finX.GetCommand(FinCommandID.DrawingFeatureUI);

			if(cmd != null)
				cmd.SubCommands.Insert(0, 29468);

			if (!this.IsActive)
				return false;

			this.EnsureLegendCommand();

			return false;
		}

		/// <summary>
		/// Restore commands after gallery deserialization
		/// </summary>
		protected internal void RestoreCommands(Financial finX, CommandCollection commands)
		{
			// Undoes InitializeCommands: removes sub-command 29468 and forgets the collection, so
			// a later InitializeCommands call is accepted again.
			Command cmd = finX.GetCommand(FinCommandID.DrawingFeatureUI);

			if (cmd != null)
			{
				finX.Commands.RemoveSubCommand(cmd, (CommandId)29468);
			}

			this.commands = null;
		}

		/// <summary>
		/// Refreshes command states first, then the category bar's study states when a bar exists.
		/// </summary>
		internal void RefreshLegendState()
		{
			if (OwnerChart.Commands != null)
				OwnerChart.Commands.UpdateCommands();

			if (legendBox == null)
				return;

			legendBox.RefreshStudyStates();
		}

		protected internal override void ConfigureChartData(IDualData dualData)
		{
			// Analytical data keeps two value sets, so the renderer is switched to dual data.
			OwnerChart.Renderer.EnableDualData();
		}

		protected internal override bool CanActivate (int nSeries)
		{
			// Beyond the base checks, the current PriceDisplay must be one the bound series can
			// draw, as IsValidPriceDisplay checks.
			if (base.CanActivate (nSeries) && (IsValidPriceDisplay ()))
			{
				return true;
			}
			return false;
		}

		#endregion

		#region Overridden implementation of Financial

		/// <summary>
		/// Derived classes should specify the count and types of
		/// data series they need. The financial chart may not enable
		/// these galleries if it cannot provide required data.
		/// </summary>
		/// <returns>
		/// Bitwise mask of the data families.
		/// </returns>
		protected internal override GoodSourceDataFlags GetRequiredDataSeries()
		{
			GoodSourceDataFlags flags;

			// The required series depend only on the price display.
			flags  = GetPriceDisplayRequiredDataSeries();

			return flags;
		}

		protected internal GoodSourceDataFlags GetPriceDisplayRequiredDataSeries()
		{
			PriceDisplay disp;

			// Reading PriceDisplay may first run DefaultPriceDisplay.
			disp = this.PriceDisplay;
			// Only a display chosen by the user imposes needs. For example, a user-set
			// HighLowClose requires Low, High and Close, while an automatic display returns None.
			if (this.ShouldSerializePriceDisplay() == true)
			{
                switch (disp)
                {
                    default:
                        return GoodSourceDataFlags.None;
                    case PriceDisplay.Close:
                        return GoodSourceDataFlags.Close;
                    case PriceDisplay.HighLowClose:
                        return GoodSourceDataFlags.Low | GoodSourceDataFlags.High | GoodSourceDataFlags.Close;
                    case PriceDisplay.CandleStick:
                    case PriceDisplay.OpenHighLowClose:
                        return GoodSourceDataFlags.AllNoVol;
                }
			}
			return GoodSourceDataFlags.None;
		}

		protected internal override void IsApplicableConfiguration(ValidationInfo validationInfo, int dataSeries)
		{
			// The value summed over the studies is subtracted from the series count before the
			// binding is validated; for example, 7 series and a sum of 3 validate 4.
			int studies = Studies.SumStaticValues(true);
			OwnerChart.DataBindingSettings.ValidateBinding(validationInfo, dataSeries - studies);
		}

		#endregion

		#region Overridden implementation of Chart

		protected internal override void OnDataChanged()
		{
			// New data may support a different display, so the automatic choice is unlatched and
			// the title is rebuilt.
			_priceSeriesGalleryChanged = false;
			this.ClearPriceTitle();
			base.OnDataChanged();
		}

		protected internal override void PreProcessGallery(bool bActivate)
		{
			base.PreProcessGallery(bActivate);

			if (bActivate)
			{
				OwnerChart.Commands.SetEnabled(true);
			}
		}

		/// <summary>
		/// Used by galleries that initialize themselves when activated or deactivated.
		/// </summary>
		/// <param name="bActivate">True if this gallery is about to be activated, false otherwise.</param>
		protected internal override void ProcessGallery(bool bActivate)
		{
			// Order matters: the defined price series are rebuilt first, then the base activates,
			// the price pane size is restored, and ActivateGalleryData attaches the series to the
			// chart data before the galleries and legend are configured.
			if (bActivate)
			{
				if (_definedDataSeries != null)
				{
					_definedDataSeries.Clear();
				}
				_definedDataSeriesCount = 0;
				// Numbers the bound price series from 0 and adds them to the defined list.
				DefineStudyPricesSeries();
			}

			base.ProcessGallery(bActivate);
			GetPricePaneSize(bActivate);
			ActivateGalleryData(bActivate);

			if (bActivate)
			{
				ConfigurePriceSeriesGallery();
				UpdatePriceBoxItem();
				// Drawings depend on the new data and layout, so they are marked for
				// recomputation.
				Drawings.MarkDirty();
				AddPriceBoxItem();
			}
			else
			{
				CleanUpPriceBoxItem();
				UpdateBarColors(false);
				RemovePriceBoxItem();
			}

			if (bActivate)
			{
				// The bar is shown again only if it was visible when the gallery was last
				// deactivated.
				if (legendBox != null && !legendBox.Visible && legendBoxCollapsed)
				{
					legendBox.Visible = true;
				}

				RefreshLegendState();
				EnsureLegendCommand();
			}
			else
			{
				// Records whether the bar was visible so the next activation can restore it, then
				// hides it.
				if (legendBox != null && legendBox.Visible)
				{
					legendBox.Visible = false;
					legendBoxCollapsed = true;
				}
				else
				{
					legendBoxCollapsed = false;
				}

				ShowLegendCommand();
			}

			// Both paths change which series and panes exist, so the scale is recalculated last.
			OwnerChart.AttachedChart.RecalculateScale();
		}

		#endregion

		#region Routines specific to less common scenarios

		protected internal override void RecalculateChart()
		{
			if (OwnerChart == null)
			{
				return;
			}

			if (OwnerChart.AttachedChart == null)
			{
				return;
			}

			// Nothing is recalculated unless automatic recalculation is on and this gallery is
			// active.
			if ((!(AutoRecalc)) || (!(IsActive)))
			{
				return;
			}

			base.RecalculateChart();
			// Order: rebind the price series to the renderer's values, copy X values, refresh
			// hidden bars, invalidate studies, mark drawings dirty, then rescale.
			UpdatePriceSeriesTypes();
			CopyPriceData();
			UpdateBarColors(true);
			RecalculateStudies(false);
			Drawings.MarkDirty();
			OwnerChart.AttachedChart.RecalculateScale();
		}

		protected internal void RecalculateStudies(bool recalcScale)
		{
			// Invalidate(false) only marks the study; a rescale follows only when the caller asks
			// for it.
			foreach (Study study in this.Studies)
			{
				study.Invalidate(false);
			}

			if (recalcScale)
			{
				OwnerChart.AttachedChart.RecalculateScale();
			}
		}

		protected internal override void CalculateChart()
		{
			IDataEx dataEx;
			dataEx = OwnerChart.Renderer.ChartData;

			// Defined series mean the chart data is filled by AttachSeries, so it must not be
			// cleared here.
			if ((_definedDataSeriesCount > 0))
			{
				return;
			}

			CompactedFinancialData.ClearData(dataEx);
		}
		#endregion

		#region Private routines

		internal void	ResetBarColors()
		{
			if (barColors == null)
				return;

			PointAttributesCollection attrs = OwnerChart.AttachedChart.Points;
			int seriesIndex = OwnerChart.DataBindingSettings.CloseSeries;
			for (int i = 0; i < barIndexes.Length; i++)
			{
				attrs[seriesIndex, barIndexes[i]].Color = barColors[i];
			}

			barColors = null;
			barIndexes = null;
		}

		/// <summary>
		/// Hides the bars that start a new day when several intraday days are shown as a line
		/// </summary>
		private void UpdateBarColors(bool apply)
		{
			PointAttributesCollection attrs = OwnerChart.AttachedChart.Points;
			int seriesIndex = OwnerChart.DataBindingSettings.CloseSeries;

			if (!apply)
			{
				ResetBarColors();
				return;
			}

			// Multiple-day intraday in a display other than Close, with bars still hidden from an
			// earlier Close display, needs the colors restored.
			if (IntraDay.Enabled && (IntraDay.IntraDayType == IntraDayType.MultipleDay) &&
				(this.PriceDisplay != PriceDisplay.Close) && (barColors != null))
			{
				ResetBarColors();
				return;
			}

			if (!IntraDay.Enabled || OwnerChart.Compression.Enabled ||
				(IntraDay.IntraDayType != IntraDayType.MultipleDay) ||
				(this.PriceDisplay != PriceDisplay.Close) || (barColors != null))
			{
				return;
			}

			IFinancialSeries series = OwnerChart.Renderer;
			// One slot per whole unit between the first and last X value; for example, X values
			// from 1.2 to 5.9 give (int)4.7 = 4 slots.
			barColors = new Color[(int)(series.XValues[0, series.ValueCount - 1] - series.XValues[0, 0])];
			barIndexes = new int[barColors.Length];
			int colorIndex = 0;
			for (int i = 1; i < series.ValueCount; i++)
			{
				// A point is hidden only when the whole-number part of the next X value is larger
				// than its own. For example, X 3.75 followed by 4.25 gives 3 then 4, so this point
				// turns transparent.
				if ((int)series.XValues[0, i + 1] <= (int)series.XValues[0, i])
					continue;

				PointAttributes point = attrs[seriesIndex, i];
				// Remembers Color.Empty for points without an explicit color, so restoring puts
				// them back to their default color.
				if (point.ShouldSerializeColor())
				{
					barColors[colorIndex] = point.Color;
				}
				else
				{
					barColors[colorIndex] = Color.Empty;
				}
				barIndexes[colorIndex] = i;
				point.Color = Color.Transparent;
				colorIndex++;
			}
		}

		protected internal int GetDynamicSeries(PaintMarkBase pms)
		{
			// The first multi-series study that owns the current series maps it to its own index;
			// otherwise the index is returned unchanged.
			foreach (Study study in Studies)
			{
				if (study.IsMultiSeries() && study.OwnsSeries(pms.m_currentSeries))
				{
					return study.MapSeriesIndex(pms.m_currentSeries);
				}
			}
			return pms.m_currentSeries;
		}

		private string FormatValue(int decimals, double value)
		{
			string format;

			// 0 to 4 decimals give that many fixed digits, and any other count, negative included,
			// gives five. For example, decimals 2 and 3.14159 give "3.14" under the current
			// culture.
			switch (decimals)
			{
				case 0:
					format = "{0:0}";
					break;
				case 1:
					format = "{0:0.0}";
					break;
				case 2:
					format = "{0:0.00}";
					break;
				case 3:
					format = "{0:0.000}";
					break;
				case 4:
					format = "{0:0.0000}";
					break;
				default:
					format = "{0:0.00000}";
					break;
			}
			return string.Format(format, value);
		}

		private void ClearPriceTitle()
		{
			// Clearing and dropping the adornments makes the next PaintPriceTitle rebuild them
			// from the mask.
			if (_priceTitle == null)
				return;

			_priceTitle.Clear();
			_priceTitle = null;
		}

		private void UpdatePriceTitleBrushes(Color backColor, Color textColor)
		{
			// PositiveBrush carries the background color and NegativeBrush the text color; each is
			// replaced only when its color changed.
			if (!DrawingHelpers.AreColorsEqual(_priceTitle.PositiveBrush.Color, backColor))
			{
				SolidBrush brush = new SolidBrush(backColor);
				_priceTitle.PositiveBrush = brush;
				brush.Dispose();
			}

			if (!DrawingHelpers.AreColorsEqual(_priceTitle.NegativeBrush.Color, textColor))
			{
				SolidBrush brush = new SolidBrush(textColor);
				_priceTitle.NegativeBrush = brush;
				brush.Dispose();
			}
		}

		/// <summary>
		/// Draws the title of the price pane built from the title mask
		/// </summary>
		private void PaintPriceTitle(int point, Graphics g, Color backColor)
		{
			// A point beyond the chart data draws nothing and leaves the title unbuilt.
			IDataArrayEx yValues = (IDataArrayEx)((IData)OwnerChart.Renderer.ChartData).Y;
			if (point >= ((IData)yValues.Data).Points)
				return;

			Pane pane = OwnerChart.AttachedChart.Panes[0];
			Font font = pane.Title.Font;
			Font boldFont = new Font(font, FontStyle.Bold);
			bool build = false;

			// The adornments are built once and reused while nothing clears them. The height comes
			// from a bold "W", and only the width follows later pane resizes.
			if (_priceTitle == null)
			{
				_priceTitle = new AdornmentCollection(font, backColor, PriceAxis.TextColor, OwnerChart.AttachedChart);
				_priceTitle.Width = pane.BoundingRectangle.Width;
				_priceTitle.Height = (int)g.MeasureString("W", boldFont).Height;
				build = true;
			}
			else
			{
				if (_priceTitle.Width != pane.BoundingRectangle.Width)
				{
					_priceTitle.Width = pane.BoundingRectangle.Width;
				}
				UpdatePriceTitleBrushes(backColor, PriceAxis.TextColor);
			}

			if (build)
			{
				IFinancialSeries series = OwnerChart.Renderer;
				int decimals = PriceAxis.LabelsFormat.Decimals;
				DataBindingSettings settings = OwnerChart.DataBindingSettings;
				string sampleText = OwnerChart.CurrencySymbol + FormatValue(decimals, PriceAxis.Max);
				char[] mask = _pricesPaneTitleMask.ToCharArray();
				string text = "";
				int length = mask.Length;

				for (int i = 0; i < length; i++)
				{
					char c = mask[i];

					// Ordinary characters and a trailing '%' are collected as plain text.
					if (c != '%' || i + 1 >= length)
					{
						text += c;
						continue;
					}

					// "%%" adds a single percent sign and skips the second one.
					if (mask[i + 1] == '%')
					{
						text += c;
						i++;
						continue;
					}

					// Before each code, the plain text gathered so far becomes its own adornment.
					char code = mask[++i];
					_priceTitle.Add(new TextAdornment(text, font.Style));
					text = "";
					// A following 'l' or 'L' asks for the series name with " =" in front of the
					// value. Each branch consumes that letter, even when the item is left out, so
					// it never leaks into the text.
					bool withLabel = (i + 1 < length) && (mask[i + 1] == 'l' || mask[i + 1] == 'L');

					switch (code)
					{
						case 'T':
						case 't':
							// The time item appears only when the data has X values.
							if (series != null && series.HasXValues)
							{
								_priceTitle.Add(new TextAdornment("T", "32/12/2005", StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
							}
							break;

						case 'L':
						case 'l':
							// Low and High are left out in Close display.
							if (settings.HasLowSeriesData && (this.PriceDisplay != PriceDisplay.Close))
							{
								if (withLabel)
								{
									_priceTitle.Add(new TextAdornment(LowPriceSeries.Text + " =", font.Style));
									i++;
								}
								_priceTitle.Add(new TextAdornment("L", sampleText, StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
							}
							else if (withLabel)
							{
								i++;
							}
							break;

						case 'O':
						case 'o':
							// Open is shown only for the OpenHighLowClose and Candlestick
							// displays.
							if (settings.HasOpenSeriesData &&
								((this.PriceDisplay == PriceDisplay.OpenHighLowClose) || (this.PriceDisplay == PriceDisplay.CandleStick)))
							{
								if (withLabel)
								{
									_priceTitle.Add(new TextAdornment(OpenPriceSeries.Text + " =", font.Style));
									i++;
								}
								_priceTitle.Add(new TextAdornment("O", sampleText, StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
							}
							else if (withLabel)
							{
								i++;
							}
							break;

						case 'C':
						case 'c':
							if (settings.HasCloseSeriesData)
							{
								if (withLabel)
								{
									_priceTitle.Add(new TextAdornment(ClosePriceSeries.Text + " =", font.Style));
									i++;
								}
								_priceTitle.Add(new TextAdornment("C", sampleText, StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
							}
							else if (withLabel)
							{
								i++;
							}
							break;

						case 'H':
						case 'h':
							if (settings.HasHighSeriesData && (this.PriceDisplay != PriceDisplay.Close))
							{
								if (withLabel)
								{
									_priceTitle.Add(new TextAdornment(HighPriceSeries.Text + " =", font.Style));
									i++;
								}
								_priceTitle.Add(new TextAdornment("H", sampleText, StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
							}
							else if (withLabel)
							{
								i++;
							}
							break;

						case 'D':
						case 'd':
						{
							string percentText = "";
							// The change item is sized from the renderer's largest range rather
							// than the axis maximum.
							string changeText = OwnerChart.CurrencySymbol + FormatValue(decimals, OwnerChart.Renderer.GetMaxRange());
							bool withPercent = (i + 1 < length) && (mask[i + 1] == 'p' || mask[i + 1] == 'P');

							// "%Dp" gives a far-aligned change followed by the percent; "%D" alone
							// puts a custom item drawn by DrawLegendLabel in front of the change.
							if (withPercent)
							{
								percentText = "(" + FormatValue(decimals, OwnerChart.Renderer.MaxRatio * 100) + "%)";
								_priceTitle.Add(new TextAdornment("D", changeText, StringAlignment.Far, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
								_priceTitle.Add(new TextAdornment("P", percentText, StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
								i++;
							}
							else
							{
								_priceTitle.Add(new TextAdornment(8, new DrawTextHandler(DrawLegendLabel)));
								_priceTitle.Add(new TextAdornment("D", sampleText, StringAlignment.Near, new TextStyleProvider(GetPriceLabelInfo), boldFont.Style));
							}
							break;
						}

						default:
							// An unknown code keeps only its letter; for example, "%Z" shows "Z".
							text += code;
							break;
					}
				}

				if (text.Length > 0)
				{
					_priceTitle.Add(new TextAdornment(text, font.Style));
				}
			}

			// Drawn just above the top of the price pane, on every call, rebuilt or not.
			_priceTitle.Draw(g, pane.BoundingRectangle.X, pane.BoundingRectangle.Y - _priceTitle.Height);
			boldFont.Dispose();
		}

		/// <summary>
		/// Supplies the text, color and style of a price title item
		/// </summary>
		internal void GetPriceLabelInfo(string key, out string text, out Color color, out FontStyle style)
		{
			// Callback for keyed title items; the first character of the key selects the value,
			// and any key not handled keeps the key itself as its text.
			text = key;
			color = Color.Empty;
			style = FontStyle.Bold;

			DataBindingSettings settings = OwnerChart.DataBindingSettings;
			int decimals = PriceAxis.LabelsFormat.Decimals;
			IDataArray yValues = ((IData)OwnerChart.Renderer.ChartData).Y;
			char code = key[0];
			double value = 0;
			double previous;
			double basis;

			switch (code)
			{
				// Each price is read at _hoverPoint from its series and rounded to the price axis
				// decimals; without that series bound, the value stays 0.
				case 'L':
					if (settings.HasLowSeriesData)
						value = Math.Round(yValues[LowPriceSeries.SeriesIndex, _hoverPoint], decimals);
					break;

				case 'O':
					if (settings.HasOpenSeriesData)
						value = Math.Round(yValues[OpenPriceSeries.SeriesIndex, _hoverPoint], decimals);
					break;

				case 'C':
					if (settings.HasCloseSeriesData)
						value = Math.Round(yValues[ClosePriceSeries.SeriesIndex, _hoverPoint], decimals);
					break;

				case 'H':
					if (settings.HasHighSeriesData)
						value = Math.Round(yValues[HighPriceSeries.SeriesIndex, _hoverPoint], decimals);
					break;

				case 'D':
				case 'P':
					// The change and its basis come from CompactedFinancialData.GetRoundedChange
					// for the close series at the hover point.
					value = CompactedFinancialData.GetRoundedChange(yValues, ClosePriceSeries.SeriesIndex, _hoverPoint, decimals, out previous, out basis);
					// The value Data.Hidden marks a point with no data; the change text then falls back
					// to the common hidden string and the percent text is left empty.
					if (value == Data.Hidden)
					{
						style = FontStyle.Regular;
						text = (code == 'D') ? _categoryBarCommonText : string.Empty;
						return;
					}

					// Red for a fall, green for a rise, and the default color for no change; the
					// sign is then dropped.
					if (value < 0)
						color = Color.Red;
					else if (value > 0)
						color = Color.Green;

					value = Math.Abs(value);
					// The percent divides the absolute change by the basis. For example, -1.5
					// against 30 with 2 decimals shows red "(5.00%)".
					if (code == 'P')
					{
						value /= basis;
						text = "(" + FormatValue(decimals, value * 100) + "%)";
						return;
					}
					break;

				case 'T':
					// A time axis shows the short time, and any other format shows the short date
					// of the point's X value.
					if (XAxis.LabelsFormat.Format == AxisFormat.Time)
					{
						DateTime time = DateTime.FromOADate(((IData)OwnerChart.Renderer.ChartData).X[_hoverPoint]);
						text = time.ToShortTimeString() + " ";
					}
					else
					{
						DateTime date = DateTime.FromOADate(((IData)OwnerChart.Renderer.ChartData).X[_hoverPoint]);
						text = date.ToShortDateString() + " ";
					}
					return;

				default:
					return;
			}

			// Low, Open, Close and High reach here; a Data.Hidden value shows the common hidden string,
			// any other value the currency symbol and the formatted number.
			if (value == Data.Hidden)
				text = _categoryBarCommonText;
			else
				text = OwnerChart.CurrencySymbol + FormatValue(decimals, value);
		}

		/// <summary>
		/// Draws the up/down marker in front of the change value
		/// </summary>
		internal void DrawLegendLabel(Graphics g, Rectangle rect, Brush background, Brush foreground, Font font, string text, StringAlignment alignment)
		{
			// The marker is drawn in a square of side 2*half+1, with half = rect.Width/2, centered
			// 3 pixels into the rect and at half the clip height plus 1; an 8-pixel rect gives
			// half 4 and a 9 by 9 square.
			int half = rect.Width / 2;
			Point[] triangle = new Point[3];
			int centerX = rect.X + 3;
			int centerY = (int)g.ClipBounds.Height / 2 + 1;

			// The first point, or no point, only clears the square.
			if (_hoverPoint <= 0)
			{
				g.FillRectangle(background, centerX - half, centerY - half, half * 2 + 1, half * 2 + 1);
				return;
			}

			double previous, basis;
			double change = CompactedFinancialData.GetRoundedChange(((IData)OwnerChart.Renderer.ChartData).Y, ClosePriceSeries.SeriesIndex, _hoverPoint, PriceAxis.LabelsFormat.Decimals, out previous, out basis);
			if (change == Data.Hidden)
				return;

			Brush brush = Brushes.Black;
			if (change < 0)
				brush = Brushes.Red;
			else if (change > 0)
				brush = Brushes.Green;

			// A change of zero or more points up and a fall points down; a zero change keeps just
			// the cleared square.
			if (change >= 0)
			{
				triangle[0].X = centerX;
				triangle[0].Y = centerY - half;
				triangle[1].X = centerX - half;
				triangle[1].Y = centerY + half;
				triangle[2].X = centerX + half;
				triangle[2].Y = centerY + half;
			}
			else
			{
				triangle[0].X = centerX;
				triangle[0].Y = centerY + half;
				triangle[1].X = centerX - half;
				triangle[1].Y = centerY - half;
				triangle[2].X = centerX + half;
				triangle[2].Y = centerY - half;
			}

			g.FillRectangle(background, centerX - half, centerY - half, half * 2 + 1, half * 2 + 1);
			if (change == 0)
				return;

			g.FillPolygon(brush, triangle);
			g.DrawPolygon(change > 0 ? Pens.DarkGreen : Pens.DarkRed, triangle);
		}

		/// <summary>
		/// Supplies the text and style of a study title item
		/// </summary>
		internal void GetDrawingLabelInfo(string key, out string text, out Color color, out FontStyle style)
		{
			// Callback for study title items; the key is the series number written by
			// UpdateSelectionEdge, parsed back to index the hovered study.
			text = key;
			color = Color.Empty;
			style = FontStyle.Bold;

			if (_hoverStudy == null)
				return;

			int decimals = _hoverStudy.AxisY.LabelsFormat.Decimals;
			double value = _hoverStudy[int.Parse(key), _hoverPoint];
			if (value == Data.Hidden)
			{
				text = _categoryBarCommonText;
				style = FontStyle.Regular;
				return;
			}

			// Values are shown in axis scale units. For example, 2500 with ScaleUnit 1000 and 1
			// decimal shows "2.5".
			value = Math.Round(value / _hoverStudy.AxisY.ScaleUnit, decimals);
			text = FormatValue(decimals, value);
		}

		internal override void ResetDragState()
		{
			_hoverPoint = -1;
			base.ResetDragState();
		}

		internal override void UpdateSelectionEdge(int point)
		{
			// Skips work while the cursor stays on the same point; ResetDragState sets -1 to force
			// a repaint.
			if (_hoverPoint == point)
				return;

			Control control = (Control)OwnerChart.Container.Window;
			// Titles are painted straight onto the control's graphics, outside the normal chart
			// paint.
			using (Graphics g = control.CreateGraphics())
			{
				_hoverPoint = point;
				PaintPriceTitle(point, g, control.BackColor);

				// If the price title could not be built, for example because the point lies beyond
				// the data, no study titles are drawn.
				if (_priceTitle == null)
					return;

				foreach (Study study in _studies)
				{
					// Hidden studies and studies drawn in the price pane get no title of their
					// own.
					if (!study.Visible || study.IsPriceStudy)
						continue;

					Pane pane = study.AxisY.Pane;

					if (study.TitlePainter != null && study.TitlePainter.Width != pane.BoundingRectangle.Width)
					{
						study.TitlePainter.Width = pane.BoundingRectangle.Width;
					}

					if (study.TitlePainter != null)
					{
						// As with the price title, the positive brush carries the background and
						// the negative brush the text color, and each is replaced only on change.
						if (!DrawingHelpers.AreColorsEqual(study.TitlePainter.PositiveBrush.Color, control.BackColor))
						{
							SolidBrush backBrush = new SolidBrush(control.BackColor);
							study.TitlePainter.PositiveBrush = backBrush;
							backBrush.Dispose();
						}

						if (!DrawingHelpers.AreColorsEqual(study.TitlePainter.NegativeBrush.Color, study.AxisY.TextColor))
						{
							SolidBrush textBrush = new SolidBrush(study.AxisY.TextColor);
							study.TitlePainter.NegativeBrush = textBrush;
							textBrush.Dispose();
						}
					}
					else
					{
						// Built once per study and kept in TitlePainter, with the price title's
						// size and one name and value pair per study series.
						Font font = pane.Title.Font;
						int decimals = study.AxisY.LabelsFormat.Decimals;
						AdornmentCollection title = new AdornmentCollection(font, control.BackColor, study.AxisY.TextColor, OwnerChart.AttachedChart);
						title.Width = _priceTitle.Width;
						title.Height = _priceTitle.Height;

						// A pane gap smaller than the title height plus 2 leaves no room, so the
						// title gets zero height; for example, height 14 and separation 10 give 10
						// < 16.
						if ((pane.Separation > -1) && (pane.Separation < _priceTitle.Height + 2))
						{
							title.Height = 0;
						}

						int seriesNumber = 0;
						StudySeries[] allSeries = study.Series.GetAllSeries();
						for (int i = 0; i < allSeries.Length; i++)
						{
							StudySeries series = allSeries[i];
							title.Add(new TextAdornment(series.Attributes.Text + " =", font.Style));
							title.Add(new TextAdornment(seriesNumber.ToString(), OwnerChart.CurrencySymbol + FormatValue(decimals, study.AxisY.Max), StringAlignment.Near, new TextStyleProvider(GetDrawingLabelInfo), FontStyle.Bold));
							seriesNumber++;
						}

						study.TitlePainter = title;
					}

					// Set just before Draw so the GetDrawingLabelInfo callback reads this study;
					// cleared after the loop.
					_hoverStudy = study;
					study.TitlePainter.Draw(g, pane.BoundingRectangle.Left, pane.BoundingRectangle.Top - study.TitlePainter.Height - 1);
				}

				_hoverStudy = null;
			}
		}

		internal override void SetDragState(bool starting, int pixel)
		{
			Control control = (Control)OwnerChart.Container.Window;
			Graphics g = control.CreateGraphics();
			SolidBrush brush = new SolidBrush(PriceAxis.TextColor);
			Pane pane = OwnerChart.AttachedChart.Panes[0];
			Font font = pane.Title.Font;
			double value = PixelToRoundedValue(pixel);
			bool hasXValues = ((IFinancialSeries)OwnerChart.Renderer).HasXValues;
			Font boldFont = new Font(font.FontFamily, font.Size, FontStyle.Bold, font.Unit);
			int x = OwnerChart.Ambient.ScaleInfo.m_rcChart.left;
			IResourceProvider resources = OwnerChart;
			string text;

			DrawLabel(resources.GetString("MouseMoveFrom"), g, font, pane.BoundingRectangle.Width, ref x, pane.BoundingRectangle, brush);

			// Without X values the rounded pixel value is shown as it is; with them it is read as
			// a one-based point position and shown as a date.
			if (!hasXValues)
			{
				text = value.ToString();
			}
			else
			{
				text = string.Empty;
				if (value < ((IData)OwnerChart.Renderer.ChartData).Points)
				{
					// Any failure while reading or converting the date leaves the label empty
					// rather than breaking the drag.
					try
					{
						double date = ((IData)OwnerChart.Renderer.ChartData).X[0, (int)value - 1];
						text = DateTime.FromOADate(date).ToShortDateString();
					}
					catch (Exception)
					{
						text = string.Empty;
					}
				}
			}

			if (starting)
			{
				_selectionStartText = text;
			}
			else
			{
				DrawLabel(_selectionStartText, g, boldFont, pane.BoundingRectangle.Width, ref x, pane.BoundingRectangle, brush);
				DrawLabel(resources.GetString("MouseMoveTo"), g, font, pane.BoundingRectangle.Width, ref x, pane.BoundingRectangle, brush);
			}

			DrawLabel(text, g, boldFont, pane.BoundingRectangle.Width, ref x, pane.BoundingRectangle, brush);
			boldFont.Dispose();
			brush.Dispose();
			g.Dispose();
		}

		/// <summary>
		/// Called by the financial chart when data has been compacted
		/// </summary>
		private StudySeries GetPriceSeries (PriceSeriesRole role)
		{
			int internalIndex;
			DataBindingSettings dataBindingSettings;
			string seriesTitle;

			if (_stockStudySeries == null)
			{
				_stockStudySeries = new StudySeriesCollection(new StudySeries[4]);
			}

			internalIndex = 0;
			dataBindingSettings = OwnerChart.DataBindingSettings;
			StudySeries result = _stockStudySeries.GetSeries((int)role);
			if (result != null)
			{
				return result;
			}

			IResourceProvider resources = OwnerChart;
			seriesTitle = null;
			switch(role)
			{
				case PriceSeriesRole.LowSeries:
					seriesTitle = resources.GetString("lowprice_series_legend");
					internalIndex = dataBindingSettings.LowSeries;
					break;
				case PriceSeriesRole.OpenSeries:
					seriesTitle = resources.GetString("openprice_series_legend");
					internalIndex = dataBindingSettings.OpenSeries;
					break;
				case PriceSeriesRole.CloseSeries:
					seriesTitle = resources.GetString("closeprice_series_legend");
					internalIndex = dataBindingSettings.CloseSeries;
					break;
				case PriceSeriesRole.HighSeries:
					seriesTitle = resources.GetString("highprice_series_legend");
					internalIndex = dataBindingSettings.HighSeries;
					break;
				default:
					// Only the four PriceSeriesRole values are valid.
					throw new Exception("invalid arg");
			}

			result = new StudySeries(OwnerChart.AttachedChart, internalIndex);

			SeriesAttributes at = result.Attributes;
			at.Visible = false;
			at.InternalText = seriesTitle;
			result.Attributes.AxisY = PriceAxis;
			_stockStudySeries.SetSeries((int)role, result);
			return result;
		}

		private StudySeries GetDefinedSeries(int index)
		{
			// Callers stay below _definedDataSeriesCount, which matches the list size.
			if (index >= _definedDataSeries.Count)
			{
				throw new Exception("bad index");
			}

			return (StudySeries)_definedDataSeries[index];
		}

		/// <summary>
		/// Returns index of study data series or -1 if series isn't in the list
		/// </summary>
		/// <param name="series">Study series</param>
		/// <returns>Study series index in the list</returns>
		internal int IndexOfSeries (StudySeries series)
		{
			return _definedDataSeries.IndexOf(series);
		}

		/// <summary>
		/// Adds the study data series to the list, returns false if it was already there
		/// </summary>
		/// <param name="series">Study series</param>
		internal bool AddSeries (StudySeries series)
		{
			// The list is created on first use, a series already in it is rejected, and its new
			// list position is passed to series.Attach.
			if (_definedDataSeries == null)
			{
				_definedDataSeriesCount = 0;
				_definedDataSeries = new ArrayList();
			}

			if (_definedDataSeries.IndexOf(series) != -1)
			{
				return false;
			}

			series.Attach (this, _definedDataSeries.Add(series));
			_definedDataSeriesCount++;
			return true;
		}

		internal void UpdateSeries (StudySeries series)
		{
			// Only a series newly added is attached to the chart data, and only while active or
			// during activation, when _suppressCommit is true.
			bool res = AddSeries(series);

			if (!res)
				return;

			if (IsActive || _suppressCommit)
			{
				AttachSeries (series);
			}
		}

		/// <summary>
		/// Adds the series to the chart data and copies its values
		/// </summary>
		/// <param name="series">Study series</param>
		internal void AttachSeries (StudySeries series)
		{
			// Series whose attributes are already cached by the renderer are not added twice.
			if (((RequiresAmbientCollection)OwnerChart.Renderer.GetCachedSeriesAttributes()).IndexOf(series.Attributes) != -1)
			{
				return;
			}

			OwnerChart.Renderer.GetCachedSeriesAttributes().Add(series.Attributes);
			IData data = OwnerChart.Renderer.ChartData;
			// The new series becomes the last column; for example, with 5 series the count becomes
			// 6 and values go to column 5.
			data.Series = data.Series + 1;

			if (series.Data == null)
			{
				return;
			}

			// Fills every point of the new column from the series' own data.
			for (int i = 0; i < data.Points; i++)
			{
				data.Y[data.Series - 1, i] = series.Data.GetValue(i);
			}
		}

		/// <summary>
		/// Copies the X values of the prices into the chart data
		/// </summary>
		internal void CopyPriceData()
		{
			IFinancialSeries series = OwnerChart.Renderer;

			// Without X values nothing is copied and the chart data keeps its existing X.
			if (!series.XValues.HasData)
				return;

			int count = series.ValueCount;
			IDataArray source = series.XValues;
			IDataArray target = ((IData)OwnerChart.Renderer.ChartData).X;
			for (int i = 0; i < count; i++)
			{
				target[0, i] = source[0, i];
			}
		}

		private void ActivateGalleryData(bool activate)
		{
			if (activate)
			{
				((RequiresAmbientCollection)OwnerChart.Renderer.GetCachedSeriesAttributes()).Clear();
				OwnerChart.Renderer.ChartData.Clear();
				((IData)OwnerChart.Renderer.ChartData).Points = ((IFinancialSeries)OwnerChart.Renderer).ValueCount;

				for (int i = 0; i < _definedDataSeriesCount; i++)
				{
					AttachSeries(GetDefinedSeries(i));
				}

				UpdateVolumeStudy();
			}

			// While the studies switch their series on or off, commits are held back; one commit
			// follows at the end.
			_suppressCommit = activate;
			foreach (Study study in Studies)
			{
				if (activate)
				{
					study.NeedRecalc = true;
				}

				if (study.Visible)
				{
					study.UpdateSeriesVisibility(activate);
				}
			}
			_suppressCommit = false;

			if (activate)
			{
				CopyPriceData();
				UpdateBarColors(true);
			}

			// Runs after _suppressCommit is back to false, so this commit happens on both
			// activation and deactivation.
			CommitDataChanges();
		}

		private void UpdateVolumeStudy()
		{
			// Skipped during designer initialization, where the studies come from the designer
			// output.
			if (OwnerChart.IsInitializingFromDesignerOutput)
				return;

			Study volume = Studies.FindStudy(AnalyticalStudy.Volume);
			if (volume != null)
			{
				// An existing volume study follows the current volume column. The study is then
				// added or removed to match whether volume data is bound.
				volume.Series[0].SeriesIndex = OwnerChart.DataBindingSettings.VolumeSeries;
			}

			if (OwnerChart.DataBindingSettings.HasVolumeSeriesData)
			{
				if (volume == null)
				{
					Studies.Add(AnalyticalStudy.Volume);
				}
			}
			else if (volume != null)
			{
				Studies.Remove(volume);
			}
		}

		/// <summary>
		/// Propagate changes of prices to the chart data
		/// </summary>
		internal void CommitDataChanges()
		{
			// Held back while ActivateGalleryData updates the studies.
			if (!_suppressCommit)
			{
				OwnerChart.Renderer.ChartData.CommitChanges();
			}
		}

		private void DefineStudyPricesSeries()
		{
			DataBindingSettings dataBindingSettings;
			int currentStudySeriesCount;

			UpdatePriceSeriesTypes();
			currentStudySeriesCount = 0;
			dataBindingSettings = OwnerChart.DataBindingSettings;

			if (dataBindingSettings.HasLowSeriesData)
			{
				LowPriceStudySeries.Attributes.SeriesIndex = currentStudySeriesCount++;
				AddSeries(LowPriceStudySeries);
			}

			if (dataBindingSettings.HasOpenSeriesData)
			{
				OpenPriceStudySeries.Attributes.SeriesIndex = currentStudySeriesCount++;
				AddSeries(OpenPriceStudySeries);
			}

			if (dataBindingSettings.HasCloseSeriesData)
			{
				ClosePriceStudySeries.Attributes.SeriesIndex = currentStudySeriesCount++;
				AddSeries(ClosePriceStudySeries);
			}

			if (dataBindingSettings.HasHighSeriesData)
			{
				HighPriceStudySeries.Attributes.SeriesIndex = currentStudySeriesCount++;
				AddSeries(HighPriceStudySeries);
			}
		}

		/// <summary>
		/// Binds the price study series to the price values
		/// </summary>
		private void UpdatePriceSeriesTypes()
		{
			IFinancialSeries series = OwnerChart.Renderer;
			IDataArrayEx YPoints = (IDataArrayEx)series.Values;
			DataBindingSettings dataBindingSettings = OwnerChart.DataBindingSettings;

			// All four lose their data first, so a series whose column is no longer bound keeps
			// none.
			LowPriceStudySeries.Data = OpenPriceStudySeries.Data = ClosePriceStudySeries.Data = HighPriceStudySeries.Data = null;

			if (dataBindingSettings.HasLowSeriesData)
			{
				// Each bound series reads its own column of the renderer's values over ValueCount
				// points.
				LowPriceStudySeries.Data = new ColumnSeries(YPoints, series.ValueCount, dataBindingSettings.LowSeries);
			}

			if (dataBindingSettings.HasOpenSeriesData)
			{
				OpenPriceStudySeries.Data = new ColumnSeries(YPoints, series.ValueCount, dataBindingSettings.OpenSeries);
			}

			if (dataBindingSettings.HasCloseSeriesData)
			{
				ClosePriceStudySeries.Data = new ColumnSeries(YPoints, series.ValueCount, dataBindingSettings.CloseSeries);
			}

			if (dataBindingSettings.HasHighSeriesData)
			{
				HighPriceStudySeries.Data = new ColumnSeries(YPoints, series.ValueCount, dataBindingSettings.HighSeries);
			}
		}

		/// <summary>
		/// Returns number of visible panes in the pane collection
		/// </summary>
		/// <param name="panes">Pane Collection</param>
		internal int CountVisiblePanes (PaneCollection panes)
		{
			int n = 0;
			foreach (Pane p in panes)
			{
				if (p.Visible == false)
					continue;
				n++;
			}
			return n;
		}

		internal Study FindStudyForPane (Pane pane)
		{
			// Returns the first study that is attached, visible and whose Y axis sits in the given
			// pane.
			foreach (Study curStudy in Studies)
			{
				if (curStudy.IsAttached)
				if (curStudy.Visible)
				if (curStudy.AxisY.Pane.Equals(pane))
				{
					return curStudy;
				}
			}
			return null;
		}

		internal void HideStudyForPane (Pane pane)
		{
			Study curStudy;

			curStudy = FindStudyForPane(pane);
			if (curStudy != null)
			{
				curStudy.Visible = false;
			}
		}

		internal void LimitPanes (PaneCollection panes, int maxPanes)
		{
			// Does nothing unless the limit is below the current MaxPanes.
			if (maxPanes >= this.maxPanes)
			{
				return;
			}

			int visiblePanesCount = 0;
			// The first visible panes up to the limit are kept; for each later visible pane its
			// study is hidden. For example, limit 3 with 5 visible panes hides the studies of the
			// 4th and 5th.
			for (int paneIndex = 0; paneIndex < panes.Count; paneIndex++)
			{
				Pane curPane = panes[paneIndex];
				if (!curPane.Visible)
				{
					continue;
				}

				if (visiblePanesCount >= maxPanes)
				{
					HideStudyForPane (curPane);
				}
				else
				{
					visiblePanesCount++;
				}
			}
		}

		internal int PlacePane (Pane pane, int startIndex)
		{
			PaneCollection panes = OwnerChart.AttachedChart.Panes;

			// An already visible pane keeps its place and its index is returned.
			if (pane.Visible)
			{
				return panes.IndexOf (pane);
			}

			// At the pane limit, one pane's study is hidden to make room for this one.
			if (CountVisiblePanes (panes) == MaxPanes)
			{
				LimitPanes (panes, MaxPanes - 1);
			}

			// A start index of 0 moves the pane to the end of the collection; the index returned
			// is the one it had before the move.
			if (startIndex == 0)
			{
				startIndex = panes.IndexOf (pane);

				if (startIndex != panes.Count - 1)
				{
					panes.RemoveAt(startIndex);
					panes.Add(pane);
				}
			}

			pane.Visible = true;
			return startIndex;
		}

		internal void HidePane (Pane pane)
		{
			if (pane == null)
				return;

			if (pane.Visible)
			{
				pane.Visible = false;
			}
		}

		internal AxisY PriceAxis
		{
			get
			{
				return OwnerChart.AttachedChart.AxisY;
			}
		}

		internal AxisX XAxis
		{
			get
			{
				return OwnerChart.AttachedChart.AxisX;
			}
		}

		/// <summary>
		/// Restores the price pane proportion or stores the current one
		/// </summary>
		private void GetPricePaneSize(bool activate)
		{
			// Activation resets the price axis scale and applies the stored or default proportion;
			// deactivation stores the current proportion for next time.
			if (activate)
			{
				SetNormalScale();
				AxisY axis = PriceAxis;
				if (_pricePaneProportion == -1.0)
				{
					_pricePaneProportion = DefaultPricePaneProportion;
				}
				axis.Pane.Proportion = _pricePaneProportion;
			}
			else
			{
				_pricePaneProportion = PriceAxis.Pane.Proportion;
			}
		}

		private void ClearDefinedSeries()
		{
			if (_definedDataSeries == null)
				return;

			_definedDataSeries.Clear();
			_definedDataSeries = null;
			_definedDataSeriesCount = 0;
		}

		/// <summary>
		/// Detach stock studies from chart
		/// </summary>
		private void CleanUpStockSeries()
		{
			if (this._stockStudySeries != null)
			{
				_stockStudySeries = null;
			}
		}

		/// <summary>
		/// Setup normal scale
		/// </summary>
		private void SetNormalScale()
		{
			Axis axis = PriceAxis;
			axis.Position = AxisPosition.Near;
			axis.AutoScale = true;
			axis.ForceZero = false;
		}

		private void CreateAnalyticalCategoryBar()
		{
			// Created only once; it is connected to the chart only when both this gallery and the
			// chart are attached, and Attach connects it later otherwise.
			if (legendBox != null)
			{
				return;
			}

			legendBox = new AnalyticalCategoryBar();

			if (!IsAttached)
			{
				return;
			}

			if (!(OwnerChart.IsAttached))
			{
				return;
			}

			legendBox.Financial = OwnerChart;
		}

		private void AddPriceBoxItem()
		{
			if (!IsAttached || !OwnerChart.IsAttached)
				return;

			LegendItemAttributesCollection attrs =
				OwnerChart.AttachedChart.LegendBox.ItemAttributes;
			// Gives this gallery's collective price item an order index of -100 among the legend
			// items.
			attrs[this].OrderIndex = -100;
		}

		private void RemovePriceBoxItem()
		{
			if (!IsAttached || !OwnerChart.IsAttached)
				return;

			LegendItemAttributesCollection attrs =
				OwnerChart.AttachedChart.LegendBox.ItemAttributes;
			attrs[this] = null;	// remove extended attributes
		}

		private void CreatePriceBoxItem()
		{
			// A collective legend item for the prices: a rectangle marker, no line, and the
			// current legend text.
			this._priceBoxItem = new CustomLegendItem();
			this._priceBoxItem.Attributes = new PointAttributes();
			this._priceBoxItem.Text = PricesLegendText;
			this._priceBoxItem.ShowLine = false;
			this._priceBoxItem.MarkerShape = MarkerShape.Rect;
		}

		private void CleanUpPriceBoxItem()
		{
			_priceBoxItem = null;
			// With the collective item gone, the individual price series legends are restored.
			this.ConfigPriceBoxSeries(true);
		}

		/// <summary>
		/// Marks the prices series attributes not to draw useless legend items
		/// </summary>
		/// <param name="showLegends">Show legends for the series?</param>
		private void ConfigPriceBoxSeries(bool showLegends)
		{
			DataBindingSettings dataBindingSettings = OwnerChart.DataBindingSettings;

			if (dataBindingSettings.HasLowSeriesData)
			{
				SetLegendItemVisible(this.LowPriceSeries, showLegends);
			}

			if (dataBindingSettings.HasOpenSeriesData)
			{
				SetLegendItemVisible(this.OpenPriceSeries, showLegends);
			}

			if (dataBindingSettings.HasCloseSeriesData)
			{
				SeriesAttributes attrs = this.ClosePriceSeries;
				bool val = showLegends || (this.PriceDisplay == PriceDisplay.Close);
				SetLegendItemVisible(attrs, val);
			}

			if (dataBindingSettings.HasHighSeriesData)
			{
				SetLegendItemVisible(this.HighPriceSeries, showLegends);
			}
		}

		internal void SetLegendItemVisible (SeriesAttributes attrs, bool visible)
		{
			LegendItemAttributesCollection boxItemAttrs;

			SeriesAttributesCollection attrColl = OwnerChart.Renderer.GetCachedSeriesAttributes();
			// Series not cached by the renderer have no legend entry to change.
			int index = ((RequiresAmbientCollection)attrColl).IndexOf (attrs);
			if (index == -1)
			{
				return;
			}

			boxItemAttrs = OwnerChart.AttachedChart.LegendBox.ItemAttributes;

			// Showing the entry, or a series already hidden, removes the extended legend
			// attributes; otherwise the entry is hidden.
			if (visible || (attrs.Visible == false))
			{
				boxItemAttrs[(ILegendBoxItemCollection)attrColl, index] = null;
				return;
			}

			boxItemAttrs[(ILegendBoxItemCollection)attrColl, index].Visible = false;
		}

		private void UpdatePriceBoxItem()
		{
			// Close display has no picture; the others use the bitmap matching the display.
			if (PriceDisplay != PriceDisplay.Close)
			{
				PricesUserLegBoxItem.Picture = GetBitmapForDisplay (PriceDisplay);
			}

			// The collective item replaces the individual series entries in the legend.
			this.ConfigPriceBoxSeries(false);
		}

		private Image	GetBitmapForDisplay(PriceDisplay display)
		{
			IResourceProvider resources = OwnerChart;

			switch(display)
			{
				case PriceDisplay.HighLowClose:
					return resources.GetBitmap("res.HLCPriceDisplay.png");

				case PriceDisplay.OpenHighLowClose:
					return resources.GetBitmap("res.OHLCPriceDisplay.png");

				case PriceDisplay.CandleStick:
					return resources.GetBitmap("res.CandlePriceDisplay.png");
			}
			return null;
		}

		protected bool IsValidPriceDisplay()
		{
			// The requirements build up in steps: Close needs the close series, HighLowClose also
			// high and low, and the other displays also open. For example, CandleStick without an
			// open series is invalid; the zero value of PriceDisplay is always valid.
			PriceDisplay disp = PriceDisplay;
			DataBindingSettings dataBindingSettings = OwnerChart.DataBindingSettings;

			if (disp == 0)
				return true;

			if (!dataBindingSettings.HasCloseSeriesData)
				return false;

			if (disp == PriceDisplay.Close)
				return true;

			if (!dataBindingSettings.HasHighSeriesData || !dataBindingSettings.HasLowSeriesData)
				return false;

			if (disp == PriceDisplay.HighLowClose)
				return true;

			return dataBindingSettings.HasOpenSeriesData;
		}

		protected void	DefaultPriceDisplay()
		{
			// Chooses only when the user never set a display and no choice was made since the last
			// unlatch; it picks the richest display the bound series allow, from none up to
			// CandleStick.
			if (_userConfiguredPriceDisplay)
				return;

			if (_priceSeriesGalleryChanged)
				return;

			_priceSeriesGalleryChanged = true;
			DataBindingSettings dataBindingSettings = OwnerChart.DataBindingSettings;

			if (!dataBindingSettings.HasCloseSeriesData)
			{
				_priceDisplay = PriceDisplay.None;
			}
			else if (!dataBindingSettings.HasLowSeriesData || !dataBindingSettings.HasHighSeriesData)
			{
				_priceDisplay = PriceDisplay.Close;
			}
			else if (!dataBindingSettings.HasOpenSeriesData)
			{
				_priceDisplay = PriceDisplay.HighLowClose;
			}
			else
			{
				// Use CandleStick as the preferred display
				_priceDisplay = PriceDisplay.CandleStick;
			}

			// The chosen display may change the title items.
			this.ClearPriceTitle();
		}

		protected void	ConfigurePriceSeriesGallery()
		{
			DataBindingSettings dataBindingSettings = OwnerChart.DataBindingSettings;
			bool oldValue;
			Gallery gallery;

			// Sets the gallery and visibility of each price series for the display. Close draws
			// only the close line, and unknown or none hides every bound series.
			switch (this.PriceDisplay)
			{
				case PriceDisplay.Close:
					ClosePriceStudySeries.Attributes.InternalGallery = Gallery.Lines;

					if (dataBindingSettings.HasOpenSeriesData)
						OpenPriceStudySeries.Attributes.InternalGallery = Gallery.Lines;

					if (dataBindingSettings.HasLowSeriesData)
						LowPriceStudySeries.Attributes.InternalGallery = Gallery.Lines;

					if (dataBindingSettings.HasHighSeriesData)
						HighPriceStudySeries.Attributes.InternalGallery = Gallery.Lines;

					ClosePriceStudySeries.Attributes.Visible = true;

					if (dataBindingSettings.HasOpenSeriesData)
						OpenPriceStudySeries.Attributes.Visible = false;

					if (dataBindingSettings.HasLowSeriesData)
						LowPriceStudySeries.Attributes.Visible = false;

					if (dataBindingSettings.HasHighSeriesData)
						HighPriceStudySeries.Attributes.Visible = false;
					break;

				case PriceDisplay.HighLowClose:
					gallery = Gallery.HighLow;
					// The shared HighLow gallery is told to use four series when an open series is
					// bound.
					DravoTec.WinForms.Galleries.HighLow highLow = (DravoTec.WinForms.Galleries.HighLow)OwnerChart.Container.GetGalleryObj(gallery);
					highLow.HighLowClose4Series = dataBindingSettings.HasOpenSeriesData;

					if (dataBindingSettings.HasOpenSeriesData)
						OpenPriceStudySeries.Attributes.InternalGallery = gallery;

					HighPriceStudySeries.Attributes.InternalGallery = gallery;
					LowPriceStudySeries.Attributes.InternalGallery = gallery;
					ClosePriceStudySeries.Attributes.InternalGallery = gallery;

					HighPriceStudySeries.Attributes.Visible = true;
					ClosePriceStudySeries.Attributes.Visible = true;
					LowPriceStudySeries.Attributes.Visible = true;

					if (dataBindingSettings.HasOpenSeriesData)
						OpenPriceStudySeries.Attributes.Visible = true;
					break;

				case PriceDisplay.OpenHighLowClose:
				case PriceDisplay.CandleStick:
					// Validation of series galleries is turned off while the four series switch,
					// then restored to its earlier value.
					oldValue = OwnerChart.Container.ValidateSeriesGallery;
					OwnerChart.Container.ValidateSeriesGallery = false;

					if (this.PriceDisplay == PriceDisplay.OpenHighLowClose)
						gallery = Gallery.OpenHighLowClose;
					else
						gallery = Gallery.Candlestick;

					LowPriceStudySeries.Attributes.InternalGallery = gallery;
					OpenPriceStudySeries.Attributes.InternalGallery = gallery;
					ClosePriceStudySeries.Attributes.InternalGallery = gallery;
					HighPriceStudySeries.Attributes.InternalGallery = gallery;

					// restore
					OwnerChart.Container.ValidateSeriesGallery = oldValue;
					LowPriceStudySeries.Attributes.Visible = true;
					OpenPriceStudySeries.Attributes.Visible = true;
					ClosePriceStudySeries.Attributes.Visible = true;
					HighPriceStudySeries.Attributes.Visible = true;
					break;

				default:
					if (dataBindingSettings.HasCloseSeriesData)
					{
						ClosePriceStudySeries.Attributes.InternalGallery = Gallery.Lines;
						ClosePriceStudySeries.Attributes.Visible = false;
					}

					if (dataBindingSettings.HasOpenSeriesData)
					{
						OpenPriceStudySeries.Attributes.InternalGallery = Gallery.Lines;
						OpenPriceStudySeries.Attributes.Visible = false;
					}

					if (dataBindingSettings.HasLowSeriesData)
					{
						LowPriceStudySeries.Attributes.InternalGallery = Gallery.Lines;
						LowPriceStudySeries.Attributes.Visible = false;
					}

					if (dataBindingSettings.HasHighSeriesData)
					{
						HighPriceStudySeries.Attributes.InternalGallery = Gallery.Lines;
						HighPriceStudySeries.Attributes.Visible = false;
					}
					break;
			}
		}

		#endregion

		#region Public interface

		/// <summary>
		/// Indicates how to display prices on the chart.
		/// </summary>
		public PriceDisplay PriceDisplay
		{
			get
			{
				// Reading the display may run DefaultPriceDisplay, which can change the stored
				// value and clear the title.
				DefaultPriceDisplay();
				return _priceDisplay;
			}

			set
			{
				// Any assignment, even of the same value, marks the display as user configured so
				// it is serialized and no longer chosen automatically.
				_userConfiguredPriceDisplay = true;
				this._priceSeriesGalleryChanged = false;

				if (value == _priceDisplay)
				{
					return;
				}

				_priceDisplay = value;
				this.ClearPriceTitle();

				// Galleries, legend picture, hidden bars and legend state are updated now only
				// when active; otherwise activation applies them.
				if (IsActive)
				{
					ConfigurePriceSeriesGallery();
					UpdatePriceBoxItem();
					UpdateBarColors(true);
					RepaintAmbient();
					RefreshLegendState();
				}
			}
		}

		/// <summary>
		/// Low price series calculator
		/// </summary>
		internal StudySeries LowPriceStudySeries
		{
			get
			{
				// The series is created and cached on first read, so these properties never return
				// null.
				return GetPriceSeries (PriceSeriesRole.LowSeries);
			}
		}

		/// <summary>
		/// Attributes of LowPriceStudySeries
		/// </summary>
		[NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public SeriesAttributes LowPriceSeries
		{
			get
			{
				StudySeries itStudySeries = LowPriceStudySeries;
				return itStudySeries == null ? null : itStudySeries.Attributes;
			}
		}

		/// <summary>
		/// Open price series calculator
		/// </summary>
		internal StudySeries OpenPriceStudySeries
		{
			get
			{
				return GetPriceSeries (PriceSeriesRole.OpenSeries);
			}
		}

		/// <summary>
		/// Attributes of OpenPriceStudySeries
		/// </summary>
		[NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public SeriesAttributes OpenPriceSeries
		{
			get
			{
				StudySeries itStudySeries = OpenPriceStudySeries;
				return itStudySeries == null ? null : itStudySeries.Attributes;
			}
		}

		/// <summary>
		/// Close price series calculator
		/// </summary>
		internal StudySeries ClosePriceStudySeries
		{
			get
			{
				return GetPriceSeries (PriceSeriesRole.CloseSeries);
			}
		}

		/// <summary>
		/// Attributes of ClosePriceStudySeries
		/// </summary>
		[NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public SeriesAttributes ClosePriceSeries
		{
			get
			{
				StudySeries itStudySeries = ClosePriceStudySeries;
				return itStudySeries == null ? null : itStudySeries.Attributes;
			}
		}

		/// <summary>
		/// High price series calculator
		/// </summary>
		internal StudySeries HighPriceStudySeries
		{
			get
			{
				return GetPriceSeries (PriceSeriesRole.HighSeries);
			}
		}

		/// <summary>
		/// Attributes of HighPriceStudySeries
		/// </summary>
		[NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public SeriesAttributes HighPriceSeries
		{
			get
			{
				StudySeries itStudySeries = HighPriceStudySeries;
				return itStudySeries == null ? null : itStudySeries.Attributes;
			}
		}

		/// <summary>
		/// The collection of studies in the analytical gallery.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Browsable(false)]
		public StudiesCollection Studies
		{
			get
			{
				return _studies;
			}
		}

		/// <summary>
		/// The collection of drawing features in the analytical gallery.
		/// </summary>
		[Browsable(false)]
		public DrawingsCollection Drawings
		{
			get
			{
				return _drawings;
			}
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool IsAnalyticalCategoryBarVisible
		{
			get
			{
				// A collapsed bar counts as visible, since activation shows it again.
				if (legendBox == null)
				{
					return false;
				}

				if (legendBoxCollapsed)
				{
					return true;
				}

				return legendBox.Visible;
			}
		}

		/// <summary>
		/// The category bar that shows the values of the point under the cursor.
		/// </summary>
		[NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AnalyticalCategoryBar LegendBox
		{
			get
			{
				// Created on first read, so designers and code always get a bar.
				if (legendBox == null)
				{
					CreateAnalyticalCategoryBar();
				}
				return legendBox;
			}
		}

		/// <summary>
		/// Specifies how the price pane title should be drawn.
		/// The mask is a string expression with the following markup substitutions:
		/// %T - Date or time of the point; %L - Low; %O - Open; %C - Close; %H - High;
		/// %D - Change; %Dp - Change with percentage. A trailing 'l' after a code adds the series name;
		/// %% - a percent sign. Missing series are replaced with an empty string. The default value is:
		/// <code>"%T%Ll%Ol%ClChange =%Dp%Hl"</code>.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue(DefaultPricesPaneTitleMask)]
		[Browsable(false)]
		public string PriceTitleMask
		{
			get
			{
				return _pricesPaneTitleMask;
			}
			set
			{
				_pricesPaneTitleMask = value;
				// The cached title is dropped so the next hover rebuilds it from the new mask.
				this.ClearPriceTitle();
			}
		}

		/// <summary>
		/// Specifies how many panes are permitted to be in the chart. Defaults to 4.
		/// </summary>
		[DefaultValue(DefaultMaxPanes)]
		public int MaxPanes
		{
			get
			{
				return maxPanes;
			}
			set
			{
				// Values below 2 become 2, and lowering the limit hides the studies in the extra
				// panes; for example, 1 becomes 2.
				int newMaxPanes;

				if (value == maxPanes)
				{
					return;
				}

				newMaxPanes = System.Math.Max(2, value);

				if (newMaxPanes < maxPanes)
				{
					LimitPanes (OwnerChart.Chart.Panes, newMaxPanes);
				}

				maxPanes = newMaxPanes;
			}
		}

		/// <summary>
		/// Intraday settings object
		/// </summary>
		[NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public IntraDaySettings IntraDay
		{
			get
			{
				return OwnerChart.IntraDayOptions;
			}
		}

		/// <summary>
		/// Determines whether or not intraday percentage studies show an incomplete result because the last interval has not
		/// yet finished.
		/// </summary>
		[DefaultValue(DefaultShowIncompleteResult)]
		public bool ShowIncompleteResult
		{
			get
			{
				return _showIncompleteResult;
			}
			set
			{
				if (_showIncompleteResult == value)
				{
					return;
				}
				_showIncompleteResult = value;
				// Studies are always invalidated; the scale is recalculated only when attached and
				// active.
				RecalculateStudies(IsAttached && IsActive);
			}
		}

		/// <summary>
		/// Overrides dynamic 'Prices' string that appears in LegendBox
		/// </summary>
		public string PricesLegendText
		{
			get
			{
				// Until the user sets a text, the localized "Prices" string is returned when
				// attached.
				if (!_priceBoxItemTextSetByUser && IsAttached)
				{
					return ((IResourceProvider)OwnerChart).GetString("Prices");
				}
				return _PricesLegendText;
			}
			set
			{
				// Null is rejected; any other value, even the current one, marks the text as user
				// set so it is serialized.
				if (value == null)
				{
					throw new ArgumentNullException();
				}
				_priceBoxItemTextSetByUser = true;
				if (_PricesLegendText.Equals(value))
				{
					return;
				}
				_PricesLegendText = value;
				if (_priceBoxItem != null)
				{
					_priceBoxItem.Text = value;
				}
			}
		}

		#endregion

		#region Implementation of drawing feature operations

		internal PriceBar CurrentDrawingFeature
		{
			get
			{
				return this._curUILine;
			}
		}

		internal FinCommandID SelectedDrawingFeature
		{
			set
			{
				_selectedDrawingFeature = value;
			}
		}

		/// <summary>
		/// Drawing features dimensions
		/// </summary>
		protected void FigureDrawingFeature(bool mouseDown, int pricePixel)
		{
			double swapVal;

			// Needs a selection anchor above 0; the anchor is read as a one-based point position.
			if (SelectionAnchor <= 0)
			{
				return;
			}

			// Mouse down stores the start price in Open and the start x in Low, as the point's X
			// value or its zero-based index.
			if (mouseDown)
			{
				_curUILine.Close = 0;
				_curUILine.High = 0;
				_curUILine.Open = PriceAxis.PixelToValue(pricePixel);

				if (((IFinancialSeries)OwnerChart.Renderer).HasXValues)
				{
					_curUILine.Low = ((IData)OwnerChart.Renderer.ChartData).X[0, (int)SelectionAnchor - 1];
				}
				else
				{
					_curUILine.Low = (int)SelectionAnchor - 1;
				}
				return;
			}

			// Mouse up stores the end price in High and the end x in Close.
			_curUILine.High = PriceAxis.PixelToValue(pricePixel);

			if (((IFinancialSeries)OwnerChart.Renderer).HasXValues)
			{
				_curUILine.Close = ((IData)OwnerChart.Renderer.ChartData).X[0, (int)SelectionAnchor - 1];
			}
			else
			{
				_curUILine.Close = (int)SelectionAnchor - 1;
			}

			// Start and end are swapped so the start is on the left. For example, start (10, 50)
			// and end (4, 60) become Low 4, Open 60, Close 10, High 50.
			if (!(_curUILine.Close < _curUILine.Low))
			{
				return;
			}

			swapVal = _curUILine.Close;
			_curUILine.Close = _curUILine.Low;
			_curUILine.Low = swapVal;

			swapVal = _curUILine.High;
			_curUILine.High = _curUILine.Open;
			_curUILine.Open = swapVal;
		}
		#endregion

		#region Implementation of analytical category bar

		internal void EnsureLegendCommand()
		{
			// Adds the legend command once to the sub-commands of command 29474, right after 29456
			// when present or else at the end; IgnoreDirty keeps the edit from marking the
			// commands changed.
			if (commands == null)
				return;

			int legendCommand = OwnerChart.GetCommandIndex(FinCommandID.Legend);
			Command cmd = commands[29474];

			if (cmd.SubCommands.IndexOf(legendCommand) != -1)
				return;

			ICommandCollection collection = commands;
			collection.IgnoreDirty = true;
			int index = cmd.SubCommands.IndexOf(29456);
			cmd.SubCommands.Insert(index == -1 ? cmd.SubCommands.Count : index + 1, legendCommand);
			collection.IgnoreDirty = false;
		}

		internal void ShowLegendCommand()
		{
			// Removes the pane slots and the legend sub-command from command 29474 without marking
			// the commands changed.
			RemoveLegendSlots();

			ICommandCollection collection = commands;
			collection.IgnoreDirty = true;
			Command cmd = commands[29474];
			OwnerChart.Commands.RemoveSubCommand(cmd, FinCommandID.Legend);
			collection.IgnoreDirty = false;
		}

		internal void InsertLegendSlots()
		{
			// Appends two placeholder entries (-1) at the end once and records where they start.
			if (_cmdIndexInCatBarLegend != -1)
				return;

			ICommandCollection collection = commands;
			collection.IgnoreDirty = true;
			Command cmd = commands[29474];
			_cmdIndexInCatBarLegend = cmd.SubCommands.Count;
			cmd.SubCommands.Insert(_cmdIndexInCatBarLegend, -1);
			cmd.SubCommands.Insert(_cmdIndexInCatBarLegend, -1);
			collection.IgnoreDirty = false;
		}

		internal void UpdateLegendSlots(Pane pane)
		{
			InsertLegendSlots();

			Command cmd = commands[29474];
			// The main pane offers price studies and drawing features; any other pane offers an
			// empty slot and technical studies.
			if (pane == OwnerChart.AttachedChart.MainPane)
			{
				cmd.SubCommands[_cmdIndexInCatBarLegend] = OwnerChart.GetCommandIndex(FinCommandID.PriceStudies);
				cmd.SubCommands[_cmdIndexInCatBarLegend+1] = OwnerChart.GetCommandIndex(FinCommandID.DrawingFeatures);
				return;
			}

			cmd.SubCommands[_cmdIndexInCatBarLegend] = -1;
			cmd.SubCommands[_cmdIndexInCatBarLegend+1] = OwnerChart.GetCommandIndex(FinCommandID.TechnicalStudies);
		}

		internal void RemoveLegendSlots()
		{
			if (_cmdIndexInCatBarLegend == -1)
				return;

			ICommandCollection collection = commands;
			collection.IgnoreDirty = true;
			Command cmd = commands[29474];
			// Removing at the same index twice deletes both slots, because the second shifts down
			// after the first is removed.
			cmd.SubCommands.RemoveAt(_cmdIndexInCatBarLegend);
			cmd.SubCommands.RemoveAt(_cmdIndexInCatBarLegend);
			_cmdIndexInCatBarLegend = -1;
			collection.IgnoreDirty = false;
		}

		#endregion

		#region Mouse handling

		internal override bool ProcessMouseDown(MouseEventArgs e)
		{
			Rectangle plotArea = OwnerChart.Container.PlotArea;
			bool result = false;

			// A click outside the plot area removes the pane slots and is not handled here.
			if (!plotArea.Contains(e.X, e.Y))
			{
				RemoveLegendSlots();
				return false;
			}

			_curUILine.Close = _curUILine.Low = _curUILine.High = _curUILine.Open = 0;
			drawingPane = null;

			if (e.Button == MouseButtons.Left)
			{
				result = base.ProcessMouseDown(e);

				// The Center theme value is the drawing state, set back to Left once a feature is
				// created; only then does a left click record the start point.
				if (OwnerChart.Theme == TextAlignment.Center)
				{
					FigureDrawingFeature(true, e.Y);
				}
				return result;
			}

			if (e.Button != MouseButtons.Right)
			{
				return false;
			}

			// A right click picks the pane under the cursor to fill the slots; drawingPane is set
			// only for panes other than the main pane.
			Pane pane = OwnerChart.AttachedChart.Panes.HitTest(e.X, e.Y);
			if (pane == null)
			{
				return false;
			}

			UpdateLegendSlots(pane);
			if (pane != OwnerChart.AttachedChart.MainPane)
			{
				drawingPane = pane;
			}
			return false;
		}

		internal override bool ProcessMouseMove(MouseEventArgs e)
		{
			bool result = base.ProcessMouseMove(e);

			// A forced highlight on the last hit drawing is cleared on every move.
			if (_drawingTooltip != null && _drawingTooltip.GetDrawingFeature().HighlightForced)
			{
				_drawingTooltip.GetDrawingFeature().Highlight(-2);
			}

			return result;
		}

		internal override bool ProcessMouseUp(MouseEventArgs e)
		{
			// The end point is recorded before the base handles the release.
			if (OwnerChart.Theme == TextAlignment.Center)
			{
				FigureDrawingFeature(false, e.Y);
			}

			bool result = base.ProcessMouseUp(e);

			if ((OwnerChart.Theme == TextAlignment.Center) && (_selectedDrawingFeature > FinCommandID.DrawingFeatures))
			{
				// The feature type comes from the shared table keyed by the selected command.
				// TrendLine takes start price, end price, start x and end x; other types take only
				// start x and end x.
				Type featureType = (Type)SharedState.GetTable()[_selectedDrawingFeature];
				ConstructorInfo constructor;

				if (featureType == typeof(TrendLine))
				{
					constructor = featureType.GetConstructor(new Type[] { typeof(double), typeof(double), typeof(double), typeof(double) });
				}
				else
				{
					constructor = featureType.GetConstructor(new Type[] { typeof(double), typeof(double) });
				}

				// A type without the expected constructor creates nothing.
				if (constructor == null)
				{
					return false;
				}

				PriceBar coordinates = CurrentDrawingFeature;
				DrawingFeature feature;

				if (featureType == typeof(TrendLine))
				{
					feature = (DrawingFeature)constructor.Invoke(BindingFlags.Default, null, new object[] { coordinates.Open, coordinates.High, coordinates.Low, coordinates.Close }, OwnerChart.Culture);
				}
				else
				{
					feature = (DrawingFeature)constructor.Invoke(BindingFlags.Default, null, new object[] { coordinates.Low, coordinates.Close }, OwnerChart.Culture);
				}

				if (feature != null)
				{
					Drawings.Add(feature);
					int commandIndex = OwnerChart.Commands.GetCommandIndex(_selectedDrawingFeature);
					Command command = OwnerChart.Commands.commands[commandIndex];

					// The first feature of a command gives that command two sub-commands, the next
					// two command indexes.
					if (command.SubCommands.Count == 0)
					{
						command.SubCommands.Insert(0, commandIndex + 1);
						command.SubCommands.Insert(0, commandIndex + 2);
					}

					if (legendBox != null)
					{
						legendBox.AddDrawingFeature(feature);
					}
				}

				OwnerChart.Theme = TextAlignment.Left;
			}

			// The selection is cleared after every release that passes this point, so each feature
			// needs a new command.
			_selectedDrawingFeature = FinCommandID.DrawingFeatures;
			return result;
		}

		#endregion

		#region Drawing features

		internal void ClearDrawings()
		{
			// Clears the drawings and the category bar entries, then repaints.
			Drawings.Clear();

			if (legendBox != null)
			{
				legendBox.ClearDrawingFeatures();
			}

			RepaintAmbient();
		}

		/// <summary>
		/// Removes all drawing features of the type related to the command
		/// </summary>
		internal void RemoveDrawingsOfType(FinCommandID commandId)
		{
			System.Type currentType = (System.Type)SharedState.GetTable()[commandId];
			int n = Drawings.Count;

			// Iterating backwards keeps removals from shifting items not yet checked; the chart
			// repaints once, and only if something was removed.
			for (int i = Drawings.Count - 1; i >= 0; i--)
			{
				if (Drawings[i].GetType() == currentType)
				{
					RemoveDrawing(this.Drawings[i], false);
				}
			}

			if (n != Drawings.Count)
			{
				RepaintAmbient();
			}
		}

		/// <summary>
		/// Remove drawing feature from the gallery drawings
		/// and from the category bar
		/// </summary>
		internal void RemoveDrawing (DrawingFeature drawFeat, bool repaint)
		{
			// Drawings not in the collection are ignored; otherwise the drawing is removed from
			// both the collection and the category bar.
			int index = this.Drawings.IndexOf(drawFeat);

			if (index == -1)
			{
				return;
			}

			this.Drawings.Remove(drawFeat);

			if (legendBox != null)
			{
				legendBox.RemoveDrawingFeature(drawFeat);
			}

			if (repaint)
			{
				RepaintAmbient();
			}
		}

		/// <summary>
		/// Just hide drawing feature (not remove it from the drawings).
		/// </summary>
		internal void HideDrawing (DrawingFeature drawing)
		{
			// The drawing stays in the collection; only its visibility and its category bar check
			// mark change.
			drawing.Visible = false;

			if (legendBox != null)
			{
				legendBox.UncheckDrawingFeature(drawing);
			}
		}

		internal override bool RecalculateOnPaint(IGraphicsEx gh, Rectangle r, bool bLegend)
		{
			// Drawings are marked for this rectangle before the base recalculates.
			this.Drawings.MarkForRecalc(r, bLegend);
			return base.RecalculateOnPaint(gh, r, bLegend);
		}

		internal override bool PaintAfterDefault(IGraphicsEx gh, Rectangle r, bool bLegend, int iSection, int nDraw)
		{
			// Drawings are painted on top of the default chart painting.
			this.Drawings.PaintAll(gh, r, bLegend, iSection, nDraw);
			return base.PaintAfterDefault(gh, r, bLegend, iSection, nDraw);
		}
		#endregion

		#region Zoom routines

		internal override void OnRangeChanged (double x, double y)
		{
			Chart chart = OwnerChart.AttachedChart;
			// The size is updated right after the X zoom so the scroll view read next matches the
			// zoomed axis.
			XAxis.Zoom(x, y);
			chart.UpdateSizeNow();

			double max = 0;
			double min = 0;

			XAxis.GetScrollView(out min, out max);
			// The price axis is then zoomed to the price range of the visible points.
			ComputePriceRange(min, max, ref min, ref max);
			PriceAxis.Zoom(min, max);

			OwnerChart.IsZoomed = true;
			// While zoomed, each user scroll marks the drawings dirty; OnSelectionEnded
			// unsubscribes.
			chart.UserScroll += new AxisEventHandler(this.OnUserScroll);
		}

		internal override void OnSelectionEnded ()
		{
			Chart chart = OwnerChart.AttachedChart;
			XAxis.ZoomOff();
			PriceAxis.ZoomOff();
			chart.UserScroll -= new AxisEventHandler(this.OnUserScroll);

			OwnerChart.IsZoomed = false;
		}

		internal void ComputePriceRange (double from, double to, ref double min, ref double max)
		{
			int highSeries, lowSeries;
			IDataArray YArr;

			Axis yAxis = PriceAxis;
			// Starting from the axis maximum as min and the axis minimum as max lets the first
			// point set both.
			min = yAxis.Max;
			max = yAxis.Min;

			YArr = OwnerChart.AttachedChart.Data.Y;

			// Close display uses the close series for both bounds; other displays use high for the
			// top and low for the bottom.
			if (this.PriceDisplay == PriceDisplay.Close)
			{
				highSeries = lowSeries = OwnerChart.DataBindingSettings.CloseSeries;
			}
			else
			{
				highSeries = OwnerChart.DataBindingSettings.HighSeries;
				lowSeries = OwnerChart.DataBindingSettings.LowSeries;
			}

			// Scans the points from the whole part of from up to below to; for example, from 2.0
			// to 5.0 checks points 2, 3 and 4.
			for (int i = (int)from; i < to; i++)
			{
				max = System.Math.Max(YArr[highSeries, i], max);
				min = System.Math.Min(YArr[lowSeries, i], min);
			}
		}

		private void OnUserScroll (object sender, AxisEventArgs args)
		{
			this.Drawings.MarkDirty();
		}

		#endregion

		#region Legend Item

		#region ILegendItemCollection Members

		bool ILegendItemCollection.ShowInLegend
		{
			get
			{
				// The collective price item shows only while active and not in Close display,
				// where the close series keeps its own legend entry.
				return (this.IsActive && (this.PriceDisplay != PriceDisplay.Close));
			}
		}

		int ILegendItemCollection.CountVisible ()
		{
			// The gallery always contributes one legend item.
			return 1;
		}

		bool ILegendItemCollection.HasKeyLegends
		{
			get
			{
				return false;
			}
		}

		bool ILegendItemCollection.DrawLine (PaintMarkBase pms)
		{
			return PricesUserLegBoxItem.ShowLine;
		}

		void ILegendItemCollection.BeforeLoop(PaintMarkBase pms, bool a, bool b, ref bool c)
		{
			_legendItemDone = false;
		}

		void ILegendItemCollection.AfterLoop(PaintMarkBase pms)
		{
		}

		bool ILegendItemCollection.NextItem (PaintMarkBase pms, bool a, out string tip, out string text,
			out ILegendBoxItem legendItem, out int index)
		{
			tip = null;
			text = null;
			legendItem = null;
			index = -1;

			// Returns the single item once per loop; BeforeLoop resets the flag.
			if (_legendItemDone)
			{
				return false;
			}

			pms.m_currentSeries += pms.m_seriesSign;
			index = -1;

			// The item is drawn with a copy of the global attributes carrying the item's own
			// attributes.
			pms.m_attributesThis = ((IAmbient)OwnerChart.AttachedChart).GlobalAttributes.Clone();

			ILegendItem item = PricesUserLegBoxItem;
			item.Attributes.Apply(pms.m_attributesThis);

			text = PricesUserLegBoxItem.Text;
			legendItem = item;

			// Highlighting the price item uses the state of the close series.
			if (pms.m_modeHighlight != GalleryMode.None)
			{
				SeriesPointInfo info = new SeriesPointInfo();
				info.Series = OwnerChart.DataBindingSettings.CloseSeries;
				HighlightState state = pms.m_highlightManager.GetState(HighlightType.LegendItem, info);
				pms.ApplyHighlight(state);
			}

			pms.CreateGDIObjects(false);
			_legendItemDone = true;

			return true;
		}

		Size ILegendItemCollection.GetTextExtent (IGraphicsEx gh, Font font, out bool a, out Size b)
		{
			b = Size.Empty;
			a = true;
			return gh.MeasureString(PricesUserLegBoxItem.Text, font).ToSize();
		}

		bool ILegendItemCollection.GetHighlightArgs(Chart chart, int index, HighlightEventArgs args)
		{
			// The legend item is highlighted through the close series.
			args.Resolver = new SeriesPointResolver(chart, OwnerChart.DataBindingSettings.CloseSeries, -1);
			return true;
		}

		ILabelCollection ILegendItemCollection.Labels
		{
			get
			{
				return null;
			}
		}
		#endregion

		private CustomLegendItem PricesUserLegBoxItem
		{
			get
			{
				// Created on first use with the current legend text.
				if (_priceBoxItem == null)
					this.CreatePriceBoxItem();
				return _priceBoxItem;
			}
		}

		#endregion

		#region Persistence

		/// <summary>
		/// Determines whether the price display was configured by the user and must be serialized.
		/// </summary>
		/// <returns>Whether or not to serialize the price display.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializePriceDisplay()
		{
			// True only after PriceDisplay was set by the user or loaded with that flag.
			return _userConfiguredPriceDisplay;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializePricesLegendText()
		{
			return _priceBoxItemTextSetByUser;
		}

		#endregion

		#region Hit Tests

		bool IGalleryTypeHitTest.HitTest( int nGallery, PaintMarkBase pms, int x, int y, out IUIObject obj)
		{
			// Always returns true; obj is null when no drawing is under the point, otherwise one
			// reused DrawingFeatureUI pointed at the drawing that was hit.
			Point nativePoint = new Point(x, y);
			DrawingFeature drw = this.Drawings.HitTest(nativePoint);
			if (drw == null)
			{
				obj = null;
				return true;
			}

			if (_drawingTooltip == null)
			{
				_drawingTooltip = new DrawingFeatureUI(this);
			}

			_drawingTooltip.SetDrawingFeature(drw);
			obj = _drawingTooltip;

			return true;
		}

		#endregion
	}
}
